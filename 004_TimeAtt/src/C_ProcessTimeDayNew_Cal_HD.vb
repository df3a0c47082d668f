' Adjusts one day's Day_Wages and Day_Food for holiday processing, using a per-company rule set
' chosen by LoginTime.TypeProcess. Most rules add up minute counters on Process_in_Day (OTH1 to
' OTH6, or OTA, or OTHH in some cases) and compare the total against a threshold, then halve, zero
' or replace the amount. Thresholds come from ckCase codes, fixed minute counts or the shift
' length in Shift_in_Day1. The method reads Day_Wages and Day_Food as they already stand, so it
' must run after they are filled; several cases hand off to Ck_ShiftClass, Cut_SBVelvevex,
' C_Food_Wage or Ck_Shift_Line. Option Compare Text makes every string comparison here
' case-insensitive, so "d" matches "D".
Option Compare Text

Partial Public Class C_ProcessTimeDayNew
     
    Public Sub CalFood_Shift_HD()
        ' Any TypeProcess with no Case below leaves Day_Wages and Day_Food exactly as they came
        ' in.
        Select Case LoginTime.TypeProcess
            Case 14
                ' The salary type picks which ckCase codes act as thresholds. Under Option Compare
                ' Text, a lowercase "d" also selects the first branch.
                If drEmp("TypeProcessSalary") = "D" Then
                    If Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6 >= CInt(ckCase("06")) Then
                    End If
                    ' The halving check runs before the zeroing check. A total below both
                    ' thresholds is halved and then set to 0. For example, if code 07 gave 480 and
                    ' code 08 gave 240, a total of 300 halves the food and a total of 200 ends at
                    ' 0.
                    If Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6 < CInt(ckCase("07")) Then
                        Process_in_Day.Day_Food = Process_in_Day.Day_Food / 2

                    End If
                    If Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6 < CInt(ckCase("08")) Then
                        Process_in_Day.Day_Food = 0
                    End If
                Else
                    If Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6 >= CInt(ckCase("16")) Then
                    End If

                    ' Same halve-then-zero order as the daily branch, but it reads codes 17 and 18
                    ' instead.
                    If Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6 < CInt(ckCase("17")) Then
                        Process_in_Day.Day_Food = Process_in_Day.Day_Food / 2
                    End If

                    If Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6 < CInt(ckCase("18")) Then
                        Process_in_Day.Day_Food = 0
                    End If
                End If

                ' Day_Wages follows the same halve-then-zero pattern as the food block above, with
                ' codes 31 and 10 for daily salary and 38 and 20 otherwise.
                If drEmp("TypeProcessSalary") = "D" Then
                    If Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6 >= CInt(ckCase("30")) Then
                    End If

                    If Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6 < CInt(ckCase("31")) Then
                        Process_in_Day.Day_Wages = Process_in_Day.Day_Wages / 2

                    End If

                    If Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6 < CInt(ckCase("10")) Then
                        Process_in_Day.Day_Wages = 0
                    End If
                Else
                    If Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6 >= CInt(ckCase("37")) Then
                    End If

                    If Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6 < CInt(ckCase("38")) Then
                        Process_in_Day.Day_Wages = Process_in_Day.Day_Wages / 2
                    End If

                    If Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6 < CInt(ckCase("20")) Then
                        Process_in_Day.Day_Wages = 0
                    End If
                End If
            Case EmName_VB.P24_Brilanix_Zenranix
                ' Uses fixed limits, not ckCase: under 480 minutes (8 hours) clears the wage, and
                ' 240 minutes (4 hours) is the food limit.
                If Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6 < (8 * 60) Then
                    Process_in_Day.Day_Wages = 0
                End If
                ' Food is cleared only on shift D2, and then only when the clock-in is at or after
                ' 11:30 or the total is under 240 minutes. The "HH:mm" strings are zero-padded
                ' 24-hour times, so comparing them as strings orders them the same way as the
                ' times.
                If (Process_in_Day.ShiftDay = "D2") And (Format(Process_in_Day.Time_in, "HH:mm") >= "11:30" Or Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6 < (4 * 60)) Then
                    Process_in_Day.Day_Food = 0
                End If
            Case 26
                ' Food and wage use separate thresholds (codes 06 and 08), so one can be cleared
                ' while the other is kept.
                If Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6 < CInt(ckCase("06")) Then
                    Process_in_Day.Day_Food = 0
                End If
                If Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6 < CInt(ckCase("08")) Then
                    Process_in_Day.Day_Wages = 0
                End If
            Case 28
                ' ckShiftTimeDay decides whether code 06 or code 07 is the minimum minutes for
                ' keeping the wage.
                If ckShiftTimeDay(Process_in_Day.ShiftDay) Then
                    If Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6 < CInt(ckCase("06")) Then
                        Process_in_Day.Day_Wages = 0
                    End If
                Else
                    If Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6 < CInt(ckCase("07")) Then
                        Process_in_Day.Day_Wages = 0
                    End If
                End If
                ' A Date compared with Nothing tests against the default date, so this skips days
                ' with no clock-in. Otherwise, clocking in even one minute after the shift's
                ' TimeIn clears the wage, whatever the minute total.
                If Process_in_Day.Time_in <> Nothing Then
                    If Process_in_Day.Time_in > Shift_in_Day1.TimeIn Then
                        Process_in_Day.Day_Wages = 0
                    End If
                End If

                If Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6 < CInt(ckCase("09")) Then
                    Process_in_Day.Day_Food = 0
                End If
            Case 30
                If Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6 < CInt(ckCase("02")) Then
                    Process_in_Day.Day_Wages = 0
                End If
            Case 32
                ' The threshold depends on TypeOT: code 02 for "H" and code 03 for "HD". Any other
                ' TypeOT leaves both amounts unchanged.
                If Process_in_Day.TypeOT = "H" Then
                    If Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6 < CInt(ckCase("02")) Then
                        Process_in_Day.Day_Wages = 0
                        Process_in_Day.Day_Food = 0
                    End If
                ElseIf Process_in_Day.TypeOT = "HD" Then
                    If Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6 < CInt(ckCase("03")) Then
                        Process_in_Day.Day_Wages = 0
                        Process_in_Day.Day_Food = 0
                    End If
                End If
            Case 35
                ' Separate thresholds: code 01 governs the wage and code 02 the food.
                If Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6 < CInt(ckCase("01")) Then
                    Process_in_Day.Day_Wages = 0
                End If
                If Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6 < CInt(ckCase("02")) Then
                    Process_in_Day.Day_Food = 0
                End If
            Case 63
                ' One threshold clears both amounts together.
                If Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6 < CInt(ckCase("02")) Then
                    Process_in_Day.Day_Wages = 0
                    Process_in_Day.Day_Food = 0
                End If

            Case EmName_VB.P65_Nortera
                If Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6 < CInt(ckCase("01")) Then
                    Process_in_Day.Day_Wages = 0
                End If
            Case 71
                ' This rule uses the OTA minutes. Example with Total_TimeShift 480: 200 gives 0,
                ' 300 gives half, and 480 or more keeps the full amount. Cut_SBVelvevex is then
                ' applied to whichever value results, including 0.
                If Process_in_Day.OTA1 + Process_in_Day.OTA2 + Process_in_Day.OTA3 + Process_in_Day.OTA4 + Process_in_Day.OTA5 + Process_in_Day.OTA6 < Shift_in_Day1.Total_TimeShift / 2 Then
                    Process_in_Day.Day_Food = 0
                ElseIf Process_in_Day.OTA1 + Process_in_Day.OTA2 + Process_in_Day.OTA3 + Process_in_Day.OTA4 + Process_in_Day.OTA5 + Process_in_Day.OTA6 < Shift_in_Day1.Total_TimeShift Then
                    Process_in_Day.Day_Food = Process_in_Day.Day_Food / 2
                End If
                Process_in_Day.Day_Food = Cut_SBVelvevex(Process_in_Day.Day_Food)
            Case EmName_VB.P82_Telnenex
                ' Totals at or above code 11 keep the full wage. Below that, totals at or above
                ' code 12 are halved and totals under code 12 are zeroed. For example, if code 11
                ' gave 480 and code 12 gave 240, a total of 300 halves the wage and 200 clears it.
                If Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6 >= CInt(ckCase("11")) Then
                Else
                    If Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6 >= CInt(ckCase("12")) Then
                        Process_in_Day.Day_Wages = Process_in_Day.Day_Wages / 2
                    End If

                    If Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6 < CInt(ckCase("12")) Then
                        Process_in_Day.Day_Wages = 0
                    End If
                End If
            Case EmName_VB.P120_DRABEMEX

                ' When the minimum is met, the wage is not kept but replaced by whatever
                ' Ck_ShiftClass returns.
                If Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6 >= CInt(ckCase("01")) Then
                    Process_in_Day.Day_Wages = Ck_ShiftClass()
                Else
                    Process_in_Day.Day_Wages = 0
                End If
            Case EmName_VB.P135_Selnovia
                ' The wage is replaced by Ck_ShiftClass at code 04 or more and zeroed below it.
                ' Food has its own threshold, code 03.
                If Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6 >= CInt(ckCase("04")) Then
                    Process_in_Day.Day_Wages = Ck_ShiftClass()
                Else
                    Process_in_Day.Day_Wages = 0
                End If
                If Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6 < CInt(ckCase("03")) Then
                    Process_in_Day.Day_Food = 0
                End If
            Case 138
                ' Computes a shift premium into OTP1 from the share of the shift worked. With
                ' Total_TimeShift 480, a total of 240 to 479 uses rate L(3) and 480 or more uses
                ' TShiftRam. The second block overwrites OTP1 when it applies. OTP1 is reset to 0
                ' only when ckShiftkiTo is set.
                If Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6 > 0 Then
                    If Shift_in_Day1.ckShiftkiTo Then
                        Process_in_Day.OTP1 = 0
                        If Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6 >= Shift_in_Day1.Total_TimeShift / 2 And
                             Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6 < Shift_in_Day1.Total_TimeShift Then
                            If Shift_in_Day1.L(3) > 0 Then
                                Process_in_Day.M_Note += "[ค่ากะ " & Shift_in_Day1.L(3) & "%]"
                                Process_in_Day.M_Note2 += "[Shift premium " & Shift_in_Day1.L(3) & "%]"
                                If Process_in_Day.Type_Emp = "M" Then
                                    ' The premium is BaseOTperHour_Minute() times the percentage.
                                    ' Monthly staff ("M") also divide by
                                    ' Companysetup.Dayper_Month. For example, a base of 400 at 50%
                                    ' gives 200 for daily staff, or 400 / 30 × 0.5 ≈ 6.67 for
                                    ' monthly staff when Dayper_Month is 30.
                                    Process_in_Day.OTP1 = (BaseOTperHour_Minute()) / Companysetup.Dayper_Month * Val((Shift_in_Day1.L(3) / 100))
                                Else
                                    Process_in_Day.OTP1 = (BaseOTperHour_Minute()) * Val((Shift_in_Day1.L(3) / 100))
                                End If
                            End If
                        End If

                        If Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6 >= Shift_in_Day1.Total_TimeShift Then
                            If Shift_in_Day1.TShiftRam > 0 Then
                                Process_in_Day.M_Note += "[ค่ากะ " & Shift_in_Day1.TShiftRam & "%]"
                                Process_in_Day.M_Note2 += "[Shift premium " & Shift_in_Day1.TShiftRam & "%]"
                                If Process_in_Day.Type_Emp = "M" Then
                                    Process_in_Day.OTP1 = (BaseOTperHour_Minute()) / Companysetup.Dayper_Month * Val((Shift_in_Day1.TShiftRam / 100))
                                Else
                                    Process_in_Day.OTP1 = (BaseOTperHour_Minute()) * Val((Shift_in_Day1.TShiftRam / 100))
                                End If
                            End If
                        End If
                    End If
                    ' Rounds the premium to the CkDigi format and sets Special1 to 1 to mark it.
                    ' This runs whenever OTP1 is positive, including a value that came in already
                    ' set when ckShiftkiTo is false.
                    If Process_in_Day.OTP1 > 0 Then
                        Process_in_Day.OTP1 = Format(Process_in_Day.OTP1, CkDigi)
                        Process_in_Day.Special1 = 1
                    End If
                End If

                ' Independent of the premium: working under half the shift clears both wage and
                ' food, for example under 240 minutes on a 480-minute shift.
                If Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6 < Shift_in_Day1.Total_TimeShift / 2 Then
                    Process_in_Day.Day_Wages = 0
                    Process_in_Day.Day_Food = 0
                End If
            Case 141
                ' Above the threshold, the wage comes from Ck_ShiftClass rather than the incoming
                ' value.
                If Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6 < CInt(ckCase("01")) Then
                    Process_in_Day.Day_Wages = 0
                Else
                    Process_in_Day.Day_Wages = Ck_ShiftClass()
                End If
                ' Appending "" turns a Nothing entry into an empty string, which Val reads as 0. A
                ' value of 3 in either of the first two STimeinout slots clears the wage even
                ' after Ck_ShiftClass has set it.
                If Val(Process_in_Day.STimeinout(1) & "") = 3 Or Val(Process_in_Day.STimeinout(2) & "") = 3 Then
                    Process_in_Day.Day_Wages = 0
                End If
            Case 98
                ' The food threshold here uses the OTA counters rather than OTH.
                If Process_in_Day.OTA1 + Process_in_Day.OTA2 + Process_in_Day.OTA3 + Process_in_Day.OTA4 + Process_in_Day.OTA5 + Process_in_Day.OTA6 < CInt(ckCase("01")) Then
                    Process_in_Day.Day_Food = 0
                End If

            Case 7
                ' A total below code 02 clears both amounts first. The block below can restore
                ' them when the OTA total is exactly 0.
                If Process_in_Day.OTA1 + Process_in_Day.OTA2 + Process_in_Day.OTA3 + Process_in_Day.OTA4 + Process_in_Day.OTA5 + Process_in_Day.OTA6 < CInt(ckCase("02")) Then
                    Process_in_Day.Day_Food = 0
                    Process_in_Day.Day_Wages = 0
                End If
                ' With no OTA minutes but both punches present, the worked time is rebuilt from
                ' the punches. Time starts at the later of clock-in and shift start. For example,
                ' in 07:50, shift start 08:00, out 17:00 and break "1:00" give 540 − 60 = 480
                ' minutes.
                If Process_in_Day.OTA1 + Process_in_Day.OTA2 + Process_in_Day.OTA3 + Process_in_Day.OTA4 + Process_in_Day.OTA5 + Process_in_Day.OTA6 = 0 Then
                    If Process_in_Day.Time_in <> Nothing And Process_in_Day.Time_Out <> Nothing Then
                        Dim OTAfter As Double = 0

                        Dim _date As Date = Process_in_Day.Time_in
                        If _date < Shift_in_Day1.TimeIn Then
                            _date = Shift_in_Day1.TimeIn
                        End If
                        OTAfter = DateDiff(DateInterval.Minute, _date, Process_in_Day.Time_Out)

                        Dim _ABreak() As String
                        ' Total_Break holds hours and minutes separated by a colon. A missing
                        ' minutes part counts as 0.
                        _ABreak = Split(Shift_in_Day1.Total_Break & ":", ":")
                        OTAfter = OTAfter - (Val(_ABreak(0)) * 60 + Val(_ABreak(1)))

                        ' When the rebuilt minutes reach code 02, the shift's fixed rates replace
                        ' the values cleared above. Each one is restored only if its CkPayShift or
                        ' CkPayFood flag is set, and the M or D variant is chosen by Type_Emp.
                        If OTAfter >= CInt(ckCase("02")) Then
                            If drEmp("CkPayShift") Then
                                If Process_in_Day.Type_Emp = "M" Then
                                    Process_in_Day.Day_Wages = Shift_in_Day1.N_ShiftM
                                Else
                                    Process_in_Day.Day_Wages = Shift_in_Day1.N_ShiftD
                                End If
                            End If
                            If drEmp("CkPayFood") Then
                                If Process_in_Day.Type_Emp = "M" Then
                                    Process_in_Day.Day_Food = Shift_in_Day1.N_FoodM
                                Else
                                    Process_in_Day.Day_Food = Shift_in_Day1.N_FoodD
                                End If
                            End If

                        End If
                    End If
                End If
            Case 198
                ' Pro-rates the wage by OTHH minutes on a 7.5-hour day and clamps it between half
                ' and the full wage. For example, a wage of 300 is 40 per hour. Then 300 minutes
                ' gives 200, and 210 minutes gives 140, which is raised to 150. Under 210 minutes
                ' the wage is 0. A wage of 0 or less is left alone.
                If Process_in_Day.Day_Wages > 0 Then
                    If Process_in_Day.OTHH1 + Process_in_Day.OTHH2 + Process_in_Day.OTHH3 + Process_in_Day.OTHH4 + Process_in_Day.OTHH5 >= 210 Then
                        Dim dblWage As Double = 0
                        dblWage = (Process_in_Day.Day_Wages / 7.5) * ((Process_in_Day.OTHH1 + Process_in_Day.OTHH2 + Process_in_Day.OTHH3 + Process_in_Day.OTHH4 + Process_in_Day.OTHH5) / 60)
                        ' The pro-rated value is rounded to CkDigi before clamping, so the clamps
                        ' compare the rounded figure.
                        dblWage = Format(dblWage, CkDigi)

                        If dblWage < Process_in_Day.Day_Wages / 2 Then
                            dblWage = Process_in_Day.Day_Wages / 2
                        End If
                        If dblWage > Process_in_Day.Day_Wages Then
                            dblWage = Process_in_Day.Day_Wages
                        End If
                        Process_in_Day.Day_Wages = dblWage
                    Else
                        Process_in_Day.Day_Wages = 0
                    End If
                End If

            Case 195
                If Process_in_Day.Day_Wages > 0 Then
                    Dim ResultOT As Double = 0
                    ' The wage is divided by Companysetup.HP_PersonID and multiplied by the OTA
                    ' minutes, then clamped to the range 0 to Day_Wages. For example, with a wage
                    ' of 300 and a divisor of 480, 240 minutes gives 150. It runs only when the
                    ' wage is positive.
                    ResultOT = (Process_in_Day.Day_Wages / Companysetup.HP_PersonID) * (Process_in_Day.OTA1 + Process_in_Day.OTA2 + Process_in_Day.OTA3 + Process_in_Day.OTA4 + Process_in_Day.OTA5 + Process_in_Day.OTA6)

                    If ResultOT > Process_in_Day.Day_Wages Then
                        ResultOT = Process_in_Day.Day_Wages
                    ElseIf ResultOT < 0 Then
                        ResultOT = 0
                    End If

                    Process_in_Day.Day_Wages = ResultOT
                End If
            Case 219
                ' Food is cleared first. Exit Select keeps that 0 but leaves Day_Wages as it came
                ' in. An exception while reading the OT_ entry returns from the whole method with
                ' food already 0 and the wage untouched.
                Process_in_Day.Day_Food = 0
                Try
                    If Val(Cal_OT_person.OT_(1)(17)) = 0 Then
                        Exit Select
                    End If
                Catch ex As Exception
                    Return
                End Try
                ' Food needs only one punch (Or), while the wage below needs both (And). The food
                ' rate is kept only when the OTH total reaches code 02.
                If Process_in_Day.Time_in <> Nothing Or Process_in_Day.Time_Out <> Nothing Then
                    If drEmp("CkPayFood") Then
                        If Process_in_Day.Type_Emp = "M" Then
                            Process_in_Day.Day_Food = Shift_in_Day1.N_FoodM
                        Else
                            Process_in_Day.Day_Food = Shift_in_Day1.N_FoodD
                        End If
                        If Process_in_Day.Day_Food > 0 Then
                            If (Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6) >= CInt(ckCase("02")) Then
                            Else
                                Process_in_Day.Day_Food = 0
                            End If
                        End If
                    End If
                End If
                ' The wage is rebuilt from the shift rate for the employee type, then passed
                ' through Ck_Shift_Line. Without both punches or CkPayShift it stays 0.
                Process_in_Day.Day_Wages = 0
                If Process_in_Day.Time_in <> Nothing And Process_in_Day.Time_Out <> Nothing Then
                    If drEmp("CkPayShift") Then
                        If Process_in_Day.Type_Emp = "M" Then
                            Process_in_Day.Day_Wages = Shift_in_Day1.N_ShiftM
                        Else
                            Process_in_Day.Day_Wages = Shift_in_Day1.N_ShiftD
                        End If
                        Process_in_Day.Day_Wages = Ck_Shift_Line(Process_in_Day.Day_Wages)

                    End If
                End If

            Case EmName_VB.P233_New_work_Out
                ' Food is cleared below code 02 and the wage below code 04.
                If Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6 < CInt(ckCase("02")) Then
                    Process_in_Day.Day_Food = 0
                End If
                If Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6 < CInt(ckCase("04")) Then
                    Process_in_Day.Day_Wages = 0
                End If

            Case 245
                ' The wage starts at 0 and becomes the shift rate only when the OTA total reaches
                ' code 02 and CkPayShift is set.
                Process_in_Day.Day_Wages = 0
                If Process_in_Day.OTA1 + Process_in_Day.OTA2 + Process_in_Day.OTA3 + Process_in_Day.OTA4 + Process_in_Day.OTA5 + Process_in_Day.OTA6 >= CInt(ckCase("02")) Then

                    If drEmp("CkPayShift") Then
                        If Process_in_Day.Type_Emp = "M" Then
                            Process_in_Day.Day_Wages = Shift_in_Day1.N_ShiftM
                        Else
                            Process_in_Day.Day_Wages = Shift_in_Day1.N_ShiftD
                        End If
                    End If
                End If

                Process_in_Day.Day_Food = 0
                ' Food starts at 0 and is set from the shift's Compart fields by clock-in and
                ' clock-out windows. It is only attempted with OTH minutes, a non-empty Compart3
                ' and a clock-in. Any exception while building the window times leaves food at
                ' whatever was set before it.
                If Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6 > 0 Then
                    If Shift_in_Day1.Compart3 <> "" And Process_in_Day.Time_in <> Nothing Then
                        Try
                            Dim TofI(16) As Date
                            ' The window built from Compart3 on the shift date moves to the next
                            ' day when it falls before shift start, for shifts that cross
                            ' midnight. A clock-in after this window leaves food at 0.
                            TofI(1) = CDateTime(Shift_in_Day1.TimeIn.Date, Shift_in_Day1.Compart3)
                            If TofI(1) < Shift_in_Day1.TimeIn Then
                                TofI(1) = TofI(1).AddDays(1)
                            End If
                            If Process_in_Day.Time_in <= TofI(1) Then
                                ' The Compart9 time is not rolled forward a day. It splits early
                                ' arrivals (Compart6, Compart10 and Compart15 rates) from later
                                ' ones (Compart11 and Compart16 rates).
                                TofI(2) = CDateTime(Shift_in_Day1.TimeIn.Date, Shift_in_Day1.Compart9)
                                If Process_in_Day.Time_in <= TofI(2) Then
                                    If Process_in_Day.Time_Out <= Shift_in_Day1.TimeOut Then
                                        If Process_in_Day.Time_in < Shift_in_Day1.TimeIn Then
                                            TofI(0) = Shift_in_Day1.TimeIn
                                        Else
                                            TofI(0) = Process_in_Day.Time_in
                                        End If
                                        ' Leaving by shift end pays Compart6 only when time from
                                        ' the later of clock-in and shift start to clock-out,
                                        ' minus Total_BreakMinute, is at least 360 minutes (6
                                        ' hours).
                                        If DateDiff(DateInterval.Minute, TofI(0), Process_in_Day.Time_Out) - Shift_in_Day1.Total_BreakMinute >= 6 * 60 Then
                                            Process_in_Day.Day_Food = Val(Shift_in_Day1.Compart6)
                                        End If
                                    Else
                                        ' Leaving after shift end picks the rate from clock-out
                                        ' against Compart8, then Compart13, which rolls to the
                                        ' next day if it falls before shift end. Before Compart8
                                        ' pays Compart6, before Compart13 pays Compart10, and
                                        ' later pays Compart15.
                                        TofI(3) = CDateTime(Shift_in_Day1.TimeOut.Date, Shift_in_Day1.Compart8)
                                        If Process_in_Day.Time_Out < TofI(3) Then
                                            Process_in_Day.Day_Food = Val(Shift_in_Day1.Compart6)
                                        Else
                                            TofI(4) = CDateTime(Shift_in_Day1.TimeOut.Date, Shift_in_Day1.Compart13)
                                            If TofI(4) < Shift_in_Day1.TimeOut Then
                                                TofI(4) = TofI(4).AddDays(1)
                                            End If
                                            If Process_in_Day.Time_Out < TofI(4) Then
                                                Process_in_Day.Day_Food = Val(Shift_in_Day1.Compart10)
                                            Else
                                                Process_in_Day.Day_Food = Val(Shift_in_Day1.Compart15)
                                            End If
                                        End If
                                    End If
                                Else
                                    ' For a later clock-in, food stays 0 when clocking out by
                                    ' shift end or before the Compart8 time. Only clock-outs at or
                                    ' past Compart8 pay Compart11 or, after Compart13, Compart16.
                                    If Process_in_Day.Time_Out <= Shift_in_Day1.TimeOut Then
                                    Else
                                        TofI(3) = CDateTime(Shift_in_Day1.TimeOut.Date, Shift_in_Day1.Compart8)
                                        If Process_in_Day.Time_Out < TofI(3) Then
                                        Else
                                            TofI(4) = CDateTime(Shift_in_Day1.TimeOut.Date, Shift_in_Day1.Compart13)
                                            If TofI(4) < Shift_in_Day1.TimeOut Then
                                                TofI(4) = TofI(4).AddDays(1)
                                            End If
                                            If Process_in_Day.Time_Out < TofI(4) Then
                                                Process_in_Day.Day_Food = Val(Shift_in_Day1.Compart11)
                                            Else
                                                Process_in_Day.Day_Food = Val(Shift_in_Day1.Compart16)
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        Catch ex As Exception
                        End Try
                    End If
                End If

                ' The CkPayFood flag is applied last, so it overrides any food amount chosen
                ' above.
                If drEmp("CkPayFood") = False Then
                    Process_in_Day.Day_Food = 0
                End If
            Case 270
                ' Only the first five OTA counters are summed here. Working less than the full
                ' shift length clears the wage.
                If Process_in_Day.OTA1 + Process_in_Day.OTA2 + Process_in_Day.OTA3 + Process_in_Day.OTA4 + Process_in_Day.OTA5 < Shift_in_Day1.Total_TimeShift Then
                    Process_in_Day.Day_Wages = 0
                End If
            Case 271
                ' C_Food_Wage runs first. The checks after it take precedence over whatever
                ' amounts it leaves.
                C_Food_Wage()

                ' A missing clock-in or clock-out clears both amounts.
                If Process_in_Day.Time_in = Nothing Or Process_in_Day.Time_Out = Nothing Then
                    Process_in_Day.Day_Wages = 0
                    Process_in_Day.Day_Food = 0
                End If

                ' Only OTA1 to OTA5 are summed. Below code 02, both amounts are cleared.
                If Process_in_Day.OTA1 + Process_in_Day.OTA2 + Process_in_Day.OTA3 + Process_in_Day.OTA4 + Process_in_Day.OTA5 < CInt(ckCase("02")) Then
                    Process_in_Day.Day_Wages = 0
                    Process_in_Day.Day_Food = 0
                End If
        End Select


    End Sub

End Class
