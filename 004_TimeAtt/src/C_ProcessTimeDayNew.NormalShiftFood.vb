' Works out the per-day Day_Food and Day_Wages amounts for one employee day, using a different
' rule set for each value of LoginTime.TypeProcess. Most branches first call Ck_Food_Shift to set
' the starting amounts. They then halve or zero those amounts by comparing sums of late,
' early-leave, leave and deduction totals against thresholds read from ckCase by two-digit code.
' The method reads and writes the shared Process_in_Day state and also reads Shift_in_Day1, drEmp
' and Companysetup, so those must already hold the current day's data before it runs. Option
' Compare Text makes the string tests below ("FG", "D", "M") case-insensitive.
Option Compare Text

Imports System.Data.SqlClient
Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms
Imports System.io
Imports System.Data.OleDb

Partial Public Class C_ProcessTimeDayNew
    ''' <summary>
    ''' Returns nothing; its only results are the changes made to Process_in_Day.Day_Food and
    ''' Process_in_Day.Day_Wages. Each threshold comes from CInt(ckCase(code)), so a code whose
    ''' value is not numeric raises a conversion error. The same code number can mean different
    ''' limits in different branches.
    ''' </summary>
    Sub CalFood_Shift_N()
        ' Leaves both amounts untouched for FoodTCF processing on an "FG" shift day, so
        ' Ck_Food_Shift is not called for that case either.
        If LoginTime.TypeProcess = M_ProcessTime_Day.ProcessSalary.FoodTCF AndAlso Process_in_Day.ShiftDay = "FG" Then Exit Sub
        Select Case LoginTime.TypeProcess
            Case ProcessSalary.WorkTimeTCF_Turn1
                ' The base amounts are only computed when neither the full-leave flag nor the
                ' HA-leave flag is set. Otherwise whatever values Process_in_Day already holds are
                ' kept.
                If Process_in_Day.CkTypeLeave_Full = False Then
                    If Process_in_Day.CkTypeLeave_HA = False Then
                        Call Ck_Food_Shift()
                    End If
                End If
            Case ProcessSalary.WorktimeDO2
                Call Ck_Food_Shift()
                ' Employees whose TypeProcessSalary is "D" use food thresholds 01-05; all others
                ' use 11-15 with the same logic.
                If drEmp("TypeProcessSalary") = "D" Then
                    ' If C_inc minus all deductions (late, both leave totals, C_Dec, early leave)
                    ' reaches code 01, food stays whole. Example: C_inc 480 and late 30 give 450,
                    ' which keeps food when code 01 is 420.
                    If Process_in_Day.C_inc - (Process_in_Day.Late_Total + Process_in_Day.TLeaveD + Process_in_Day.TLeaveI + Process_in_Day.C_Dec + Process_in_Day.Beforce_Total) >= CInt(ckCase("01")) Then
                    Else
                        If Process_in_Day.Late_Total + Process_in_Day.TLeaveD + Process_in_Day.TLeaveI + Process_in_Day.C_Dec <= CInt(ckCase("02")) Then
                        End If
                        ' The checks run in sequence. A total above code 03 halves food, a total
                        ' above code 04 then zeroes it, and the early-leave check can zero it
                        ' again. Example: with 03 = 30 and 04 = 60, a total of 45 halves food and
                        ' a total of 90 zeroes it.
                        If Process_in_Day.Late_Total + Process_in_Day.TLeaveD + Process_in_Day.TLeaveI + Process_in_Day.C_Dec > CInt(ckCase("03")) Then
                            Process_in_Day.Day_Food = Process_in_Day.Day_Food / 2
                        End If
                        If Process_in_Day.Late_Total + Process_in_Day.TLeaveD + Process_in_Day.TLeaveI + Process_in_Day.C_Dec > CInt(ckCase("04")) Then
                            Process_in_Day.Day_Food = 0
                        End If
                        ' Early leave on its own, at or above code 05, removes food no matter how
                        ' small the other totals are.
                        If Process_in_Day.Beforce_Total >= CInt(ckCase("05")) Then
                            Process_in_Day.Day_Food = 0
                        End If
                    End If
                Else
                    If Process_in_Day.C_inc - (Process_in_Day.Late_Total + Process_in_Day.TLeaveD + Process_in_Day.TLeaveI + Process_in_Day.C_Dec + Process_in_Day.Beforce_Total) >= CInt(ckCase("11")) Then
                    Else
                        If Process_in_Day.Late_Total + Process_in_Day.TLeaveD + Process_in_Day.TLeaveI + Process_in_Day.C_Dec <= CInt(ckCase("12")) Then
                        End If
                        If Process_in_Day.Late_Total + Process_in_Day.TLeaveD + Process_in_Day.TLeaveI + Process_in_Day.C_Dec > CInt(ckCase("13")) Then
                            Process_in_Day.Day_Food = Process_in_Day.Day_Food / 2
                        End If
                        If Process_in_Day.Late_Total + Process_in_Day.TLeaveD + Process_in_Day.TLeaveI + Process_in_Day.C_Dec > CInt(ckCase("14")) Then
                            Process_in_Day.Day_Food = 0
                        End If
                        If Process_in_Day.Beforce_Total >= CInt(ckCase("15")) Then
                            Process_in_Day.Day_Food = 0
                        End If
                    End If
                End If
                ' Day_Wages gets the same cascade, based on the same totals, with codes 25-29 for
                ' "D" employees and 32-36 otherwise. It is independent of the food result above.
                If drEmp("TypeProcessSalary") = "D" Then
                    If Process_in_Day.C_inc - (Process_in_Day.Late_Total + Process_in_Day.TLeaveD + Process_in_Day.TLeaveI + Process_in_Day.C_Dec + Process_in_Day.Beforce_Total) >= CInt(ckCase("25")) Then
                    Else
                        If Process_in_Day.Late_Total + Process_in_Day.TLeaveD + Process_in_Day.TLeaveI + Process_in_Day.C_Dec <= CInt(ckCase("26")) Then
                        End If
                        If Process_in_Day.Late_Total + Process_in_Day.TLeaveD + Process_in_Day.TLeaveI + Process_in_Day.C_Dec > CInt(ckCase("27")) Then
                            Process_in_Day.Day_Wages = Process_in_Day.Day_Wages / 2
                        End If
                        If Process_in_Day.Late_Total + Process_in_Day.TLeaveD + Process_in_Day.TLeaveI + Process_in_Day.C_Dec > CInt(ckCase("28")) Then
                            Process_in_Day.Day_Wages = 0
                        End If
                        If Process_in_Day.Beforce_Total >= CInt(ckCase("29")) Then
                            Process_in_Day.Day_Wages = 0
                        End If
                    End If
                Else
                    If Process_in_Day.C_inc - (Process_in_Day.Late_Total + Process_in_Day.TLeaveD + Process_in_Day.TLeaveI + Process_in_Day.C_Dec + Process_in_Day.Beforce_Total) >= CInt(ckCase("32")) Then
                    Else
                        If Process_in_Day.Late_Total + Process_in_Day.TLeaveD + Process_in_Day.TLeaveI + Process_in_Day.C_Dec <= CInt(ckCase("33")) Then
                        End If
                        If Process_in_Day.Late_Total + Process_in_Day.TLeaveD + Process_in_Day.TLeaveI + Process_in_Day.C_Dec > CInt(ckCase("34")) Then
                            Process_in_Day.Day_Wages = Process_in_Day.Day_Wages / 2
                        End If
                        If Process_in_Day.Late_Total + Process_in_Day.TLeaveD + Process_in_Day.TLeaveI + Process_in_Day.C_Dec > CInt(ckCase("35")) Then
                            Process_in_Day.Day_Wages = 0
                        End If
                        If Process_in_Day.Beforce_Total >= CInt(ckCase("36")) Then
                            Process_in_Day.Day_Wages = 0
                        End If
                    End If
                End If
            Case ProcessSalary.Worktimematex2_XN
                Call Ck_Food_Shift()
                ' Fixed limit of 240. When the combined late, early-leave and leave totals exceed
                ' it, Day_Wages is zeroed and food is kept.
                If Process_in_Day.Late_Total + Process_in_Day.Beforce_Total + Process_in_Day.TLeaveD + Process_in_Day.TLeaveI > 240 Then Process_in_Day.Day_Wages = 0
            Case ProcessSalary.Worktimematex_PK
                Call Ck_Food_Shift()
                ' Adds all six OTH values to Companysetup.HP_PersonID, then subtracts the late and
                ' early cuts and both leave totals. A result under 240 removes both wages and
                ' food.
                If Companysetup.HP_PersonID + Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6 - Process_in_Day.Late_TimeIn_Cut - Process_in_Day.Beforce_TimeOut_Cut - Process_in_Day.TLeaveD - Process_in_Day.TLeaveI < 240 Then
                    Process_in_Day.Day_Wages = 0 : Process_in_Day.Day_Food = 0
                End If
            Case ProcessSalary.WorkTimeH_XN
                Call Ck_Food_Shift()
                ' Uses the cut values rather than the raw totals. Wages and food have separate
                ' thresholds (01/07 for wages, 04/05 for food), so food can survive a lateness
                ' that zeroes wages.
                If Process_in_Day.Late_TimeIn_Cut >= CInt(ckCase("01")) Then Process_in_Day.Day_Wages = 0
                If Process_in_Day.Beforce_TimeOut_Cut >= CInt(ckCase("07")) Then Process_in_Day.Day_Wages = 0
                If Process_in_Day.Late_TimeIn_Cut >= CInt(ckCase("04")) Then Process_in_Day.Day_Food = 0
                If Process_in_Day.Beforce_TimeOut_Cut >= CInt(ckCase("05")) Then Process_in_Day.Day_Food = 0
            Case ProcessSalary.WorkTimeHM
                Call Ck_Food_Shift()
                ' The branch depends on ckShiftTimeDay for the shift code. On the true branch,
                ' wages also need the six OTB values to sum to at least code 03.
                If ckShiftTimeDay(Process_in_Day.ShiftDay) = True Then
                    If Process_in_Day.Late_Total + Process_in_Day.TLeaveD + Process_in_Day.TLeaveI + Process_in_Day.C_Dec + Process_in_Day.Beforce_Total >= CInt(ckCase("02")) Then
                        Process_in_Day.Day_Wages = 0
                    End If
                    If Process_in_Day.OTB1 + Process_in_Day.OTB2 + Process_in_Day.OTB3 + Process_in_Day.OTB4 + Process_in_Day.OTB5 + Process_in_Day.OTB6 < CInt(ckCase("03")) Then
                        Process_in_Day.Day_Wages = 0
                    End If
                Else
                    If Process_in_Day.Late_Total + Process_in_Day.TLeaveD + Process_in_Day.TLeaveI + Process_in_Day.C_Dec + Process_in_Day.Beforce_Total >= CInt(ckCase("04")) Then
                        Process_in_Day.Day_Wages = 0
                    End If
                End If
                ' Food is dropped only for leave and deductions above code 08; lateness and early
                ' leave do not affect it here.
                If Process_in_Day.TLeaveD + Process_in_Day.TLeaveI + Process_in_Day.C_Dec > CInt(ckCase("08")) Then
                    Process_in_Day.Day_Food = 0
                End If
            Case ProcessSalary.WorkTimeLC
                Call Ck_Food_Shift()
                If Process_in_Day.TLeaveD + Process_in_Day.TLeaveI + Process_in_Day.C_Dec + Process_in_Day.Beforce_Total >= CInt(ckCase("01")) Then
                    Process_in_Day.Day_Wages = 0
                End If
                ' Leaving early at the shift end or at the break, beyond code 10, zeroes wages.
                ' Either condition alone is enough.
                If Process_in_Day.Beforce_Total > CInt(ckCase("10")) Or Process_in_Day.BeforceBreak_Total > CInt(ckCase("10")) Then Process_in_Day.Day_Wages = 0
                ' Lateness at start or after the break, at or above code 09, also zeroes wages.
                If Process_in_Day.Late_Total >= CInt(ckCase("09")) Or Process_in_Day.LateBreak_Total >= CInt(ckCase("09")) Then Process_in_Day.Day_Wages = 0
            Case ProcessSalary.WorkTimeHC_1
                Call Ck_Food_Shift()
                ' Net time is HP_PersonID plus the OTB1-6 and OTA_I1-6 sums, minus all deductions.
                ' Below code 01, both amounts are cleared.
                If Companysetup.HP_PersonID + (Process_in_Day.OTB1 + Process_in_Day.OTB2 + Process_in_Day.OTB3 + Process_in_Day.OTB4 + Process_in_Day.OTB5 + Process_in_Day.OTB6) + (Process_in_Day.OTA_I1 + Process_in_Day.OTA_I2 + Process_in_Day.OTA_I3 + Process_in_Day.OTA_I4 + Process_in_Day.OTA_I5 + Process_in_Day.OTA_I6) - (Process_in_Day.Late_Total + Process_in_Day.TLeaveD + Process_in_Day.TLeaveI + Process_in_Day.C_Dec + Process_in_Day.Beforce_Total) < CInt(ckCase("01")) Then
                    Process_in_Day.Day_Wages = 0 : Process_in_Day.Day_Food = 0
                End If
            Case ProcessSalary.WorkTimeHC_2
                Call Ck_Food_Shift()
                ' The net time here leaves out TLeaveD. The same net value is tested against code
                ' 01 for wages and code 02 for food.
                If Process_in_Day.C_inc - (Process_in_Day.Late_Total + Process_in_Day.TLeaveI + Process_in_Day.C_Dec + Process_in_Day.Beforce_Total) < CInt(ckCase("01")) Then Process_in_Day.Day_Wages = 0
                If Process_in_Day.C_inc - (Process_in_Day.Late_Total + Process_in_Day.TLeaveI + Process_in_Day.C_Dec + Process_in_Day.Beforce_Total) < CInt(ckCase("02")) Then Process_in_Day.Day_Food = 0
            Case ProcessSalary.WorkTimeBV
                ' Only the base amounts from Ck_Food_Shift apply for this type.
                Call Ck_Food_Shift()
            Case ProcessSalary.WorkTimeTC_TECK
                Call Ck_Food_Shift()
                ' Any leave plus deduction total at or above code 01 removes both amounts;
                ' lateness is not counted.
                If Process_in_Day.TLeaveD + Process_in_Day.TLeaveI + Process_in_Day.C_Dec >= CInt(ckCase("01")) Then
                    Process_in_Day.Day_Wages = 0
                    Process_in_Day.Day_Food = 0
                End If
            Case ProcessSalary.WorkTimeFM
                Call Ck_Food_Shift()
                ' Only TLeaveI and C_Dec reduce C_inc here. If the result is below code 01, wages
                ' are zeroed.
                If Process_in_Day.C_inc - (Process_in_Day.TLeaveI + Process_in_Day.C_Dec) < CInt(ckCase("01")) Then Process_in_Day.Day_Wages = 0
            Case ProcessSalary.WorkTimeFHMD
                Call Ck_Food_Shift()
                ' Three bands on HP_PersonID minus leave and deductions. At or above code 01 both
                ' amounts are kept. From code 02 up to code 01, wages are halved. Below code 02,
                ' both are cleared. Example: with 01 = 8 and 02 = 4, a remainder of 5 halves
                ' wages.
                If Companysetup.HP_PersonID - (Process_in_Day.TLeaveD + Process_in_Day.TLeaveI + Process_in_Day.C_Dec) >= CInt(ckCase("01")) Then
                Else
                    If Companysetup.HP_PersonID - (Process_in_Day.TLeaveD + Process_in_Day.TLeaveI + Process_in_Day.C_Dec) >= CInt(ckCase("02")) Then Process_in_Day.Day_Wages = Process_in_Day.Day_Wages / 2
                    If Companysetup.HP_PersonID - (Process_in_Day.TLeaveD + Process_in_Day.TLeaveI + Process_in_Day.C_Dec) < CInt(ckCase("02")) Then
                        Process_in_Day.Day_Wages = 0 : Process_in_Day.Day_Food = 0
                    End If
                    ' Inside the reduced band, food is additionally dropped when leave plus
                    ' deductions exceed code 14.
                    If Process_in_Day.TLeaveD + Process_in_Day.TLeaveI + Process_in_Day.C_Dec > CInt(ckCase("14")) Then
                        Process_in_Day.Day_Food = 0
                    End If
                End If
            Case ProcessSalary.WorkTimeCNV
                Call Ck_Food_Shift()
                If Process_in_Day.TLeaveD + Process_in_Day.TLeaveI >= CInt(ckCase("01")) Then
                    Process_in_Day.Day_Food = 0
                    Process_in_Day.Day_Wages = 0
                End If
            Case ProcessSalary.WorkTimeSRA
                ' Without the CkPayShift flag, wages are zeroed and Ck_Food_Shift is never called,
                ' so food keeps its earlier value.
                If drEmp("CkPayShift") Then
                    Call Ck_Food_Shift()
                    If Companysetup.HP_PersonID - (Process_in_Day.TLeaveD + Process_in_Day.TLeaveI + Process_in_Day.C_Dec) < CInt(ckCase("01")) Then
                        Process_in_Day.Day_Wages = 0
                    Else
                        ' Overwrites the wage from Ck_Food_Shift with the shift's own rate:
                        ' N_ShiftM for type "M" and N_ShiftD for everyone else.
                        If Process_in_Day.Type_Emp = "M" Then
                            Process_in_Day.Day_Wages = Shift_in_Day1.N_ShiftM
                        Else
                            Process_in_Day.Day_Wages = Shift_in_Day1.N_ShiftD
                        End If

                        ' Extra punch checks run only when C_inc equals code 01 exactly. A missing
                        ' in or out punch zeroes wages.
                        If Process_in_Day.C_inc = CInt(ckCase("01")) Then
                            If Process_in_Day.Time_in = Nothing Or Process_in_Day.Time_Out = Nothing Then
                                Process_in_Day.Day_Wages = 0
                            Else
                                ' Index 1 of the array is the only element used.
                                Dim TimeLe(2) As Date
                                ' When both punches fall before the break start, the start point
                                ' is chosen as follows: the shift start if the employee arrived
                                ' early, otherwise the shift end.
                                If Process_in_Day.Time_in < Shift_in_Day1.TimebreakS And Process_in_Day.Time_Out < Shift_in_Day1.TimebreakS Then
                                    If Process_in_Day.Time_in < Shift_in_Day1.TimeIn Then
                                        TimeLe(1) = Shift_in_Day1.TimeIn
                                    Else
                                        TimeLe(1) = Shift_in_Day1.TimeOut
                                    End If
                                    ' Minutes are counted from the chosen point to the out punch.
                                    ' Example: shift start 08:00 and out at 11:00 give 180, so
                                    ' wages stay when code 01 is 120 or less.
                                    If DateDiff(DateInterval.Minute, TimeLe(1), Process_in_Day.Time_Out) < CInt(ckCase("01")) Then Process_in_Day.Day_Wages = 0
                                End If
                            End If
                        End If
                    End If
                Else
                    Process_in_Day.Day_Wages = 0
                End If
            Case ProcessSalary.Worktimemarket
                Call Ck_Food_Shift()
                ' Same punch logic as the branch above, but with no CkPayShift gate and no reset
                ' of the wage to the shift rate. TLeaveD is left out of the net time.
                If Process_in_Day.C_inc - (Process_in_Day.Late_Total + Process_in_Day.TLeaveI + Process_in_Day.C_Dec + Process_in_Day.Beforce_Total) < CInt(ckCase("01")) Then
                    Process_in_Day.Day_Wages = 0
                Else
                    If Process_in_Day.C_inc = CInt(ckCase("01")) Then
                        If Process_in_Day.Time_in = Nothing Or Process_in_Day.Time_Out = Nothing Then
                            Process_in_Day.Day_Wages = 0
                        Else
                            Dim TimeLe(2) As Date
                            If Process_in_Day.Time_in < Shift_in_Day1.TimebreakS And Process_in_Day.Time_Out < Shift_in_Day1.TimebreakS Then
                                If Process_in_Day.Time_in < Shift_in_Day1.TimeIn Then
                                    TimeLe(1) = Shift_in_Day1.TimeIn
                                Else
                                    TimeLe(1) = Shift_in_Day1.TimeOut
                                End If
                                If DateDiff(DateInterval.Minute, TimeLe(1), Process_in_Day.Time_Out) < CInt(ckCase("01")) Then Process_in_Day.Day_Wages = 0
                            End If
                        End If
                    End If
                End If
            Case ProcessSalary.Worktimematex
                Call Ck_Food_Shift()
                ' Leave equal to or above HP_PersonID zeroes wages. Partial leave keeps wages only
                ' when slot 2 of LeaveI plus LeaveD accounts for all of the leave time.
                If Process_in_Day.TLeaveI + Process_in_Day.TLeaveD > 0 Then
                    If Process_in_Day.TLeaveI + Process_in_Day.TLeaveD >= Companysetup.HP_PersonID Then
                        Process_in_Day.Day_Wages = 0
                    Else
                        If Process_in_Day.LeaveI(2) + Process_in_Day.LeaveD(2) = Process_in_Day.TLeaveI + Process_in_Day.TLeaveD Then
                        Else
                            Process_in_Day.Day_Wages = 0
                        End If
                    End If
                End If
                ' Appending "" before Val turns a Nothing entry into 0. This means only an
                ' explicit status of 3 in either of the first two slots removes wages.
                If Val(Process_in_Day.STimeinout(1) & "") = 3 Or Val(Process_in_Day.STimeinout(2) & "") = 3 Then
                    Process_in_Day.Day_Wages = 0
                End If
            Case ProcessSalary.WorkTime_HK
                Call Ck_Food_Shift()
                ' Any leave, any deduction, or late plus early above code 02 removes food. Wages
                ' are never changed in this branch.
                If Process_in_Day.TLeaveI + Process_in_Day.TLeaveD > 0 Or Process_in_Day.C_Dec > 0 Or Process_in_Day.Late_Total + Process_in_Day.Beforce_Total > CInt(ckCase("02")) Then Process_in_Day.Day_Food = 0
            Case ProcessSalary.WorkTimeMTW
                Call Ck_Food_Shift()
                ' HP_PersonID minus all deductions below code 01 clears both amounts.
                If Companysetup.HP_PersonID - (Process_in_Day.Late_Total + Process_in_Day.TLeaveI + Process_in_Day.TLeaveD + Process_in_Day.C_Dec + Process_in_Day.Beforce_Total) < CInt(ckCase("01")) Then
                    Process_in_Day.Day_Food = 0
                    Process_in_Day.Day_Wages = 0
                End If
            Case ProcessSalary.WorkTimeHLN
                Call Ck_Food_Shift()
                ' Only a positive wage is reduced. Leave of the full HP_PersonID zeroes it, and
                ' leave of half or more halves it. Example: HP_PersonID 8 and leave 4 halve the
                ' wage.
                If Process_in_Day.Day_Wages > 0 Then
                    If Process_in_Day.TLeaveI + Process_in_Day.TLeaveD >= Companysetup.HP_PersonID Then
                        Process_in_Day.Day_Wages = 0
                    Else
                        If Process_in_Day.TLeaveI + Process_in_Day.TLeaveD >= Companysetup.HP_PersonID / 2 Then
                            Process_in_Day.Day_Wages = Process_in_Day.Day_Wages / 2
                            ' Format with CkDigi yields a string, which is converted back on
                            ' assignment, so the halved wage is rounded to that pattern.
                            Process_in_Day.Day_Wages = Format(Process_in_Day.Day_Wages, CkDigi)
                        End If
                    End If
                End If
                ' On shifts flagged ckShiftFood_Leave, any leave at all removes food.
                If Shift_in_Day1.ckShiftFood_Leave = True And Process_in_Day.TLeaveD + Process_in_Day.TLeaveI > 0 Then Process_in_Day.Day_Food = 0
            Case ProcessSalary.Worktimematex_TH
                Call Ck_Food_Shift()
                If Process_in_Day.Day_Wages > 0 Then
                    ' Pays the wage in proportion to the time not on leave. Example: HP_PersonID
                    ' 8, leave 2 and wage 100 give (8 - 2) * 12.5 = 75. A negative result is
                    ' clamped to 0.
                    Process_in_Day.Day_Wages = (Companysetup.HP_PersonID - (Process_in_Day.TLeaveI + Process_in_Day.TLeaveD)) * (Process_in_Day.Day_Wages / Companysetup.HP_PersonID)
                    If Process_in_Day.Day_Wages > 0 Then
                        Process_in_Day.Day_Wages = Format(Process_in_Day.Day_Wages, CkDigi)
                    Else
                        Process_in_Day.Day_Wages = 0
                    End If
                End If
            Case ProcessSalary.Worktimematex2_DN
                Call Ck_Food_Shift()
                If Process_in_Day.Day_Wages > 0 Then
                    ' Same proportional rule, except the late and early cuts are subtracted as
                    ' well as leave.
                    Process_in_Day.Day_Wages = (Companysetup.HP_PersonID - (Process_in_Day.TLeaveI + Process_in_Day.TLeaveD + Process_in_Day.Late_TimeIn_Cut + Process_in_Day.Beforce_TimeOut_Cut)) * (Process_in_Day.Day_Wages / Companysetup.HP_PersonID)
                    If Process_in_Day.Day_Wages > 0 Then
                        Process_in_Day.Day_Wages = Format(Process_in_Day.Day_Wages, CkDigi)
                    Else
                        Process_in_Day.Day_Wages = 0
                    End If
                End If
            Case ProcessSalary.WorkTimeN_Norvitor
                ' Starts from zero and never calls Ck_Food_Shift. A wage is set only when both
                ' punches exist and CkPayShift is on, and it is then passed through Ck_Shift_Line.
                Process_in_Day.Day_Wages = 0
                If Process_in_Day.Time_in <> Nothing And Process_in_Day.Time_Out <> Nothing Then
                    If drEmp("CkPayShift") Then
                        ' Type "M" takes N_ShiftM; every other type takes N_ShiftD.
                        If Process_in_Day.Type_Emp = "M" Then Process_in_Day.Day_Wages = Shift_in_Day1.N_ShiftM Else Process_in_Day.Day_Wages = Shift_in_Day1.N_ShiftD
                        Process_in_Day.Day_Wages = Ck_Shift_Line(Process_in_Day.Day_Wages)
                    End If
                End If
            Case ProcessSalary.Worktime_TC_HD
                Call Ck_Food_Shift()
                ' One combined total is tested twice: above code 01 removes food, and above code
                ' 03 removes wages.
                If Process_in_Day.Late_Total + Process_in_Day.Beforce_Total + Process_in_Day.TLeaveD + Process_in_Day.TLeaveI > CInt(ckCase("01")) Then
                    Process_in_Day.Day_Food = 0
                End If
                If Process_in_Day.Late_Total + Process_in_Day.Beforce_Total + Process_in_Day.TLeaveD + Process_in_Day.TLeaveI > CInt(ckCase("03")) Then
                    Process_in_Day.Day_Wages = 0
                End If
            Case ProcessSalary.WorkTimeHC_BH
                Call Ck_Food_Shift()
                ' HP_PersonID minus late, early and leave below code 01 zeroes wages.
                If Companysetup.HP_PersonID - (Process_in_Day.Late_Total + Process_in_Day.Beforce_Total + Process_in_Day.TLeaveD + Process_in_Day.TLeaveI) < CInt(ckCase("01")) Then Process_in_Day.Day_Wages = 0
                ' Any LateOT cancels food. Otherwise the sum of OTB1-OTB5 adds Compart1 when it is
                ' from 240 up to but not including 720, or Compart2 when it is 720 or more.
                ' Example: 300 adds Compart1 only.
                If Process_in_Day.LateOT > 0 Then
                    Process_in_Day.Day_Food = 0
                Else
                    If Process_in_Day.OTB1 + Process_in_Day.OTB2 + Process_in_Day.OTB3 + Process_in_Day.OTB4 + Process_in_Day.OTB5 >= 240 And Process_in_Day.OTB1 + Process_in_Day.OTB2 + Process_in_Day.OTB3 + Process_in_Day.OTB4 + Process_in_Day.OTB5 < 720 Then
                        Process_in_Day.Day_Food += Val(Shift_in_Day1.Compart1 & "")
                    End If
                    If Process_in_Day.OTB1 + Process_in_Day.OTB2 + Process_in_Day.OTB3 + Process_in_Day.OTB4 + Process_in_Day.OTB5 >= 720 Then
                        Process_in_Day.Day_Food += Val(Shift_in_Day1.Compart2 & "")
                    End If
                End If
                ' This runs after the additions above, so employees without CkPayFood get no food
                ' even after an OT bonus.
                If drEmp("CkPayFood") = False Then Process_in_Day.Day_Food = 0
            Case ProcessSalary.WorkTimeOCM_XD
                Call Ck_Food_Shift()
                ' Any nonzero late, early, leave or deduction total zeroes wages.
                If Process_in_Day.Late_Total + Process_in_Day.Beforce_Total + Process_in_Day.TLeaveD + Process_in_Day.TLeaveI + Process_in_Day.C_Dec > 0 Then
                    Process_in_Day.Day_Wages = 0
                End If
            Case ProcessSalary.WorkTimeOC_F
                ' This type uses C_Food_Wage instead of Ck_Food_Shift for the base amounts.
                Call C_Food_Wage()
                If Process_in_Day.Time_in = Nothing Or Process_in_Day.Time_Out = Nothing Then
                    Process_in_Day.Day_Wages = 0 : Process_in_Day.Day_Food = 0
                End If
                ' Checked even after a missing punch has already cleared both amounts. If the
                ' remainder is below code 01, both stay at zero.
                If Companysetup.HP_PersonID - (Process_in_Day.Late_Total + Process_in_Day.Beforce_Total + Process_in_Day.TLeaveD + Process_in_Day.TLeaveI + Process_in_Day.C_Dec) < CInt(ckCase("01")) Then
                    Process_in_Day.Day_Wages = 0 : Process_in_Day.Day_Food = 0
                End If
            Case ProcessSalary.WorkTimeW
                ' The shift food rate is stored in an Integer, so any fractional rate is converted
                ' to a whole number.
                Dim V_Temp As Integer
                Call Ck_Food_Shift()
                ' Food from Ck_Food_Shift is discarded. Food is then granted only under the
                ' CkPayFood, positive-rate, both-punch and code 01 conditions below.
                Process_in_Day.Day_Food = 0
                If drEmp("CkPayFood") Then
                    If Process_in_Day.Type_Emp = "M" Then
                        V_Temp = Shift_in_Day1.N_FoodM
                    Else : V_Temp = Shift_in_Day1.N_FoodD
                    End If
                    If V_Temp > 0 Then
                        If Process_in_Day.Time_in = Nothing Or Process_in_Day.Time_Out = Nothing Then
                        Else
                            ' Food is paid when HP_PersonID minus leave and deductions stays at or
                            ' above code 01.
                            If Companysetup.HP_PersonID - (Process_in_Day.TLeaveD + Process_in_Day.TLeaveI + Process_in_Day.C_Dec) >= CInt(ckCase("01")) Then Process_in_Day.Day_Food = V_Temp
                        End If
                    End If
                End If
            Case ProcessSalary.WorktimeMD
                Call Ck_Food_Shift()
                ' Overrides the food from Ck_Food_Shift with the shift's rate, chosen by employee
                ' type.
                If drEmp("CkPayFood") Then
                    If Process_in_Day.Type_Emp = "M" Then
                        Process_in_Day.Day_Food = Shift_in_Day1.N_FoodM
                    Else
                        Process_in_Day.Day_Food = Shift_in_Day1.N_FoodD
                    End If
                End If
                ' Keeps food in full only when nothing is deducted from Total_TimeShift. Example
                ' with 480: deductions of 300 leave 180, under half, so food is 0; deductions of
                ' 60 leave 420, so food is halved.
                If Shift_in_Day1.Total_TimeShift - (Process_in_Day.Late_Total + Process_in_Day.Beforce_Total + Process_in_Day.TLeaveD + Process_in_Day.TLeaveI + Process_in_Day.C_Dec) < Shift_in_Day1.Total_TimeShift / 2 Then
                    Process_in_Day.Day_Food = 0
                Else
                    If Shift_in_Day1.Total_TimeShift - (Process_in_Day.Late_Total + Process_in_Day.Beforce_Total + Process_in_Day.TLeaveD + Process_in_Day.TLeaveI + Process_in_Day.C_Dec) < Shift_in_Day1.Total_TimeShift Then
                        Process_in_Day.Day_Food = Process_in_Day.Day_Food / 2
                    End If
                End If
                ' The result of Cut_SBVelvevex replaces the food amount after the halving above.
                Process_in_Day.Day_Food = Cut_SBVelvevex(Process_in_Day.Day_Food)
            Case Else
                ' Types not listed above get only the base amounts from Ck_Food_Shift.
                Call Ck_Food_Shift()
        End Select
    End Sub

End Class
