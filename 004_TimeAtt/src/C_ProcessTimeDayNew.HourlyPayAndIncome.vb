' Works out one day's counted work minutes and overtime pay for the shared day record
' Process_in_Day, measured against the shift times in Shift_in_Day1 and the employee row drEmp.
' The counting routines first reset the record's outputs, then treat a midnight clock time as a
' missing punch, clamp the punches to the shift, and store minutes in C_inc with an "h:mm" copy in
' C_incS, or set Thai and English missing-punch notes. Cal_BathPerHour prices the overtime
' minutes, using the salary helpers below. Those helpers share ds_Table, da_Table and sqlStr with
' the rest of the class, so each one clears its named table before refilling it.
Option Compare Text
Imports System.Data.OleDb
Imports System.Math
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Partial Public Class C_ProcessTimeDayNew
    ''' <summary>
    ''' Clamps clock-in up to the shift start and clock-out down to the shift end, then counts the
    ''' minutes between them without removing any break. For a 08:00-17:00 shift, punches at 07:50
    ''' and 16:30 give 08:00 to 16:30 = 510 minutes, shown as "8:30".
    ''' </summary>
    Sub Test_F_Count_Hour_237()
        Dim TimeIn2(2) As Date
        ' Clears every output first so values from the previously processed day cannot carry into
        ' this one.
        Process_in_Day.C_Dec = 0
        Process_in_Day.C_DecS = ""
        Process_in_Day.C_inc = 0
        Process_in_Day.C_incS = ""
        Process_in_Day.M_Note = ""
        Process_in_Day.M_Note2 = ""
        ' Both punches at midnight is read as no attendance at all, so no note is written and
        ' C_inc stays 0.
        If Process_in_Day.Time_in = #12:00:00 AM# And Process_in_Day.Time_Out = #12:00:00 AM# Then
            Process_in_Day.M_Note = ""
            Process_in_Day.M_Note2 = ""
        Else
            If Process_in_Day.Time_in <> #12:00:00 AM# And Process_in_Day.Time_Out <> #12:00:00 AM# Then
                If Process_in_Day.Time_in <= Shift_in_Day1.TimeIn Then
                    TimeIn2(1) = Shift_in_Day1.TimeIn
                Else
                    TimeIn2(1) = Process_in_Day.Time_in
                End If
                If Process_in_Day.Time_Out >= Shift_in_Day1.TimeOut Then
                    TimeIn2(2) = Shift_in_Day1.TimeOut
                Else
                    TimeIn2(2) = Process_in_Day.Time_Out
                End If
                Process_in_Day.C_inc = DateDiff(DateInterval.Minute, TimeIn2(1), TimeIn2(2))
                ' A zero or negative span, such as clock-out before the shift start, leaves C_incS
                ' empty while C_inc keeps the raw difference.
                If Process_in_Day.C_inc > 0 Then
                    Process_in_Day.C_incS = "" & Process_in_Day.C_inc \ 60 & ":" & Format(Process_in_Day.C_inc Mod 60, "00")
                End If
            Else
                ' Only one punch can be missing here, because the both-missing case was handled
                ' above.
                If Process_in_Day.Time_in = #12:00:00 AM# Then
                    Process_in_Day.M_Note = "ไม่มีเวลาเข้า"
                    Process_in_Day.M_Note2 = "Missing timein"
                    Exit Sub
                End If
                If Process_in_Day.Time_Out = #12:00:00 AM# Then
                    Process_in_Day.M_Note = "ไม่มีเวลาออก"
                    Process_in_Day.M_Note2 = "Missing timeout"
                Else

                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' normalShift 0 counts the clamped span straight through. normalShift 1 counts the part before
    ''' the break and the part after it separately. Any other value leaves C_inc at 0 with no note.
    ''' </summary>
    Sub CaseCK_Count_Hour(ByVal normalShift As Integer)
        Dim TimeIn2(2) As Date
        Process_in_Day.C_Dec = 0
        Process_in_Day.C_DecS = ""
        Process_in_Day.C_inc = 0
        Process_in_Day.C_incS = ""
        Process_in_Day.M_Note = ""
        Process_in_Day.M_Note2 = ""
        If Process_in_Day.Time_in = #12:00:00 AM# And Process_in_Day.Time_Out = #12:00:00 AM# Then
            Process_in_Day.M_Note = ""
            Process_in_Day.M_Note2 = ""
        Else
            ' A full-day leave ends the routine with all outputs still reset and no missing-punch
            ' note, even if one punch is absent.
            If Process_in_Day.CkTypeLeave_Full = True Then
                Exit Sub
            End If
            If Process_in_Day.Time_in <> #12:00:00 AM# And Process_in_Day.Time_Out <> #12:00:00 AM# Then
                If normalShift = 0 Then
                    If Process_in_Day.Time_in <= Shift_in_Day1.TimeIn Then
                        TimeIn2(1) = Shift_in_Day1.TimeIn
                    Else
                        TimeIn2(1) = Process_in_Day.Time_in
                    End If
                    If Process_in_Day.Time_Out >= Shift_in_Day1.TimeOut Then
                        TimeIn2(2) = Shift_in_Day1.TimeOut
                    Else
                        TimeIn2(2) = Process_in_Day.Time_Out
                    End If
                    Process_in_Day.C_inc = DateDiff(DateInterval.Minute, TimeIn2(1), TimeIn2(2))
                End If
                If normalShift = 1 Then '---ถ้าเป็นผลัดกลางวัน
                    If Process_in_Day.Time_in <= Shift_in_Day1.TimeIn Then
                        TimeIn2(1) = Shift_in_Day1.TimeIn
                    Else
                        TimeIn2(1) = Process_in_Day.Time_in
                    End If
                    ' For a 08:00-17:00 shift with a 12:00-13:00 break, a 08:10 clock-in and a
                    ' 17:00 clock-out give 230 + 240 = 470 minutes. A part that falls inside
                    ' the break counts as zero.
                    Process_in_Day.C_inc = Max(0L, DateDiff(DateInterval.Minute, TimeIn2(1), Shift_in_Day1.TimebreakS))
                    If Process_in_Day.Time_Out >= Shift_in_Day1.TimeOut Then
                        TimeIn2(2) = Shift_in_Day1.TimeOut
                    Else
                        TimeIn2(2) = Process_in_Day.Time_Out
                    End If
                    Process_in_Day.C_inc = Process_in_Day.C_inc + Max(0L, DateDiff(DateInterval.Minute, Shift_in_Day1.TimebreakE, TimeIn2(2)))
                End If

                ' The "h:mm" text uses integer division for hours and a two-digit remainder for
                ' minutes, so 470 becomes "7:50".
                If Process_in_Day.C_inc > 0 Then
                    Process_in_Day.C_incS = "" & Process_in_Day.C_inc \ 60 & ":" & Format(Process_in_Day.C_inc Mod 60, "00")
                End If

            Else
                If Process_in_Day.Time_in = #12:00:00 AM# Then
                    Process_in_Day.M_Note = "ไม่มีเวลาเข้า"
                    Process_in_Day.M_Note2 = "Missing timein"
                    Exit Sub
                End If
                If Process_in_Day.Time_Out = #12:00:00 AM# Then
                    Process_in_Day.M_Note = "ไม่มีเวลาออก"
                    Process_in_Day.M_Note2 = "Missing timeout"
                Else

                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Counts the raw minutes between the two punches, with no clamping to the shift and no break
    ''' removed. For example, 07:45 to 17:20 gives 575 minutes, shown as "9:35".
    ''' </summary>
    Sub Cal_BathPerHourHospital_VelnevexHour()
        Dim st As Date
        Process_in_Day.C_Dec = 0
        Process_in_Day.C_DecS = ""
        Process_in_Day.C_inc = 0
        Process_in_Day.C_incS = ""
        Process_in_Day.M_Note = ""
        Process_in_Day.M_Note2 = ""
        If Process_in_Day.Time_in = #12:00:00 AM# And Process_in_Day.Time_Out = #12:00:00 AM# Then
            Process_in_Day.M_Note = ""
            Process_in_Day.M_Note2 = ""
        Else
            If Process_in_Day.Time_in <> #12:00:00 AM# And Process_in_Day.Time_Out <> #12:00:00 AM# Then
                Process_in_Day.C_inc = DateDiff(DateInterval.Minute, Process_in_Day.Time_in, Process_in_Day.Time_Out)
                If Process_in_Day.C_inc > 0 Then
                    Process_in_Day.C_incS = "" & Process_in_Day.C_inc \ 60 & ":" & Format(Process_in_Day.C_inc Mod 60, "00")
                End If
            Else
                If Process_in_Day.Time_in = #12:00:00 AM# Then
                    Process_in_Day.M_Note = "ไม่มีเวลาเข้า"
                    Process_in_Day.M_Note2 = "Missing timein"
                    Exit Sub
                End If
                If Process_in_Day.Time_Out = #12:00:00 AM# Then
                    Process_in_Day.M_Note = "ไม่มีเวลาออก"
                    Process_in_Day.M_Note2 = "Missing timeout"
                Else

                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Unlike the other counters, this routine does not reset the record first. It reads the
    ''' deduction minutes already stored in C_Dec by the caller and then rebuilds C_inc from the
    ''' punches, leaving out the break.
    ''' </summary>
    Sub Cal_BathPerHourHospital_Velnevex()
        Dim int1 As Integer = 0
        Dim st As Date
        ' If either punch is missing, the whole shift span becomes the deduction and no work is
        ' counted. A 08:00-17:00 shift gives C_Dec 540, shown as "9:00".
        If Process_in_Day.Time_in = #12:00:00 AM# Or Process_in_Day.Time_Out = #12:00:00 AM# Then
            Process_in_Day.C_inc = 0
            Process_in_Day.C_incS = ""
            Process_in_Day.C_Dec = DateDiff(DateInterval.Minute, Shift_in_Day1.TimeIn, Shift_in_Day1.TimeOut)
            Process_in_Day.C_DecS = Val("" & (Process_in_Day.C_Dec \ 60)) & ":" & Format(Process_in_Day.C_Dec Mod 60, "00")
        Else
            If Process_in_Day.C_Dec > 0 Then
                ' Caps the incoming deduction at the full shift span, so it can never exceed one
                ' day's shift.
                If Process_in_Day.C_Dec >= DateDiff(DateInterval.Minute, Shift_in_Day1.TimeIn, Shift_in_Day1.TimeOut) Then
                    Process_in_Day.C_Dec = DateDiff(DateInterval.Minute, Shift_in_Day1.TimeIn, Shift_in_Day1.TimeOut)
                End If
                Process_in_Day.C_DecS = Val("" & (Process_in_Day.C_Dec \ 60)) & ":" & Format(Process_in_Day.C_Dec Mod 60, "00")
            Else
                Process_in_Day.C_DecS = ""
            End If

            '----in
            If Process_in_Day.Time_in <> #12:00:00 AM# Then
                ' The morning part counts only when clock-in is before the break start, measured
                ' from the later of clock-in and shift start. A 08:20 clock-in with a 12:00 break
                ' start gives 220 minutes.
                If Process_in_Day.Time_in < Shift_in_Day1.TimebreakS Then
                    If Process_in_Day.Time_in <= Shift_in_Day1.TimeIn Then
                        st = Shift_in_Day1.TimeIn
                    Else
                        st = Process_in_Day.Time_in
                    End If
                    int1 = DateDiff(DateInterval.Minute, st, Shift_in_Day1.TimebreakS)
                End If
            End If

            '---out
            If Process_in_Day.Time_Out <> #12:00:00 AM# Then
                ' The afternoon part counts only when clock-out is after the break end, measured
                ' up to the earlier of clock-out and shift end. A 16:00 clock-out with a 13:00
                ' break end adds 180, for 400 in total, shown as "6:40".
                If Process_in_Day.Time_Out > Shift_in_Day1.TimebreakE Then
                    If Process_in_Day.Time_Out >= Shift_in_Day1.TimeOut Then
                        st = Shift_in_Day1.TimeOut
                    Else
                        st = Process_in_Day.Time_Out
                    End If
                    int1 += DateDiff(DateInterval.Minute, Shift_in_Day1.TimebreakE, st)

                End If
            End If
            Process_in_Day.C_inc = int1
            If Process_in_Day.C_inc > 0 Then
                Process_in_Day.C_incS = "" & int1 \ 60 & ":" & Format(int1 Mod 60, "00")
            End If
            ' C_Dec is set to zero after its text was built, so C_DecS keeps the formatted
            ' deduction while the number is cleared.
            Process_in_Day.C_Dec = 0
        End If
    End Sub
    ''' <summary>
    ''' Prices overtime for the day. Per-hour employees are paid a flat rate on the summed OTH1 to
    ''' OTH5 minutes. Everyone else is priced from a salary-based hourly rate times the per-level
    ''' multipliers held in LoginTime.
    ''' </summary>
    Sub Cal_BathPerHour(ByVal shift_ As String)
        Dim tmp_OTH1 As Integer
        Dim OTRate(2) As Double
        OTRate(0) = 0 ' ต่อวัน เบี้ยคนงาน
        OTRate(1) = 0 ' ่โอที รายเดือน
        OTRate(2) = 0
        If drEmp("ck_PerHour") = True Then
            tmp_OTH1 = Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5
            ' InStr is a substring test, so the special rate applies whenever the day's shift code
            ' appears anywhere in the Shift_PerHourSpecial text. For example, a rate of 120 per
            ' hour and 90 overtime minutes give 120 / 60 * 90 = 180.
            If InStr("" & drEmp("Shift_PerHourSpecial"), Process_in_Day.ShiftDay) > 0 Then
                OTRate(0) = Val("" & drEmp("B_PerHourSpecial")) / 60.0 * tmp_OTH1
            Else
                OTRate(0) = Val("" & drEmp("B_PerHourNormal")) / 60.0 * tmp_OTH1
            End If
            ' Per-hour employees are paid only for the hours counted, so all late and early-leave
            ' figures are cleared.
            Process_in_Day.C_inc = 0
            Process_in_Day.C_Dec = 0
            Process_in_Day.Beforce_TimeOut_Cut = 0
            Process_in_Day.Beforce_Total = 0
            Process_in_Day.BeforceBreak_Total = 0

            Process_in_Day.Late_TimeIn_Cut = 0
            Process_in_Day.Late_Total = 0
            Process_in_Day.LateBreak_Total = 0

            Process_in_Day.C_Beforce = 0
            Process_in_Day.C_Late = 0
            Process_in_Day.OT_HB = Format(OTRate(0), ModulClass.CkDigi)
        Else

            tmp_OTH1 = Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5

            ' The base is the salary in force on the work day plus all fixed type-A incomes. A
            ' monthly employee with 15000, 30 days per month and 8 hours per day gets 15000 / 30 /
            ' 8 = 62.5 per hour.
            OTRate(2) = BaseOTperHour_Minute() + CKIncomFix()

            If Process_in_Day.Type_Emp = "M" Then
                OTRate(2) = OTRate(2) / Companysetup.Dayper_Month / Companysetup.HP_M
            Else
                OTRate(2) = OTRate(2) / Companysetup.HP_D
            End If
            OTRate(0) = Val("" & drEmp("B_OTPerHourCompare")) / 60.0 * tmp_OTH1
            ' Each overtime level adds its own quantity times its configured multiplier times the
            ' hourly base.
            OTRate(1) = OTRate(1) + (Process_in_Day.OTH1 * M_Declared.LoginTime.OT1 * OTRate(2))
            OTRate(1) = OTRate(1) + (Process_in_Day.OTH2 * M_Declared.LoginTime.OT2 * OTRate(2))
            OTRate(1) = OTRate(1) + (Process_in_Day.OTH3 * M_Declared.LoginTime.OT3 * OTRate(2))
            OTRate(1) = OTRate(1) + (Process_in_Day.OTH4 * M_Declared.LoginTime.OT4 * OTRate(2))
            OTRate(1) = OTRate(1) + (Process_in_Day.OTH5 * M_Declared.LoginTime.OT5 * OTRate(2))
            Try
                ' With comparison on, the flat-rate amount goes into OTH6B when it is larger, and
                ' OT_HB is left as it was. Otherwise, the multiplier amount is written to OT_HB.
                If drEmp("Ck_OTPerHourCompare") Then
                    If OTRate(0) > OTRate(1) Then
                        Process_in_Day.OTH6B = Process_in_Day.OTH6B + Format(OTRate(0), ModulClass.CkDigi)
                    Else
                        Process_in_Day.OT_HB = Format(OTRate(1), ModulClass.CkDigi)
                    End If
                Else
                    Process_in_Day.OT_HB = Format(OTRate(0), ModulClass.CkDigi)
                End If
            Catch ex As Exception
                Process_in_Day.OT_HB = Format(OTRate(0), ModulClass.CkDigi)
            End Try


            ' When any OTA allowance is present and the shift argument is "-" or "+", the late and
            ' early-leave figures are cleared as well.
            If Process_in_Day.OTA1 + Process_in_Day.OTA2 + Process_in_Day.OTA3 + Process_in_Day.OTA4 + Process_in_Day.OTA5 + Process_in_Day.OTA6 > 0 Then
                If shift_ = "-" Or shift_ = "+" Then
                    Process_in_Day.C_inc = 0
                    Process_in_Day.C_Dec = 0
                    Process_in_Day.Beforce_TimeOut_Cut = 0
                    Process_in_Day.Beforce_Total = 0
                    Process_in_Day.BeforceBreak_Total = 0

                    Process_in_Day.Late_TimeIn_Cut = 0
                    Process_in_Day.Late_Total = 0
                    Process_in_Day.LateBreak_Total = 0
                    Process_in_Day.C_Beforce = 0
                    Process_in_Day.C_Late = 0
                End If
            End If

        End If
        ' This last step overrides everything above. Either overtime figure is zeroed when a punch
        ' is flagged missing, or when all of the listed per-hour and process-type conditions hold
        ' together.
        If (shift_ <> "-" And ckOTperShift_byHospital = True And M_Declared.LoginTime.TypeProcess = 12 And drEmp("ck_PerHour") = True) Or Process_in_Day.CkNO_TimeIn = True Or Process_in_Day.CkNO_TimeOut = True Then
            Process_in_Day.OT_HB = 0
            Process_in_Day.OTH6B = 0
        End If
    End Sub
    ''' <summary>
    ''' Returns the salary in force on the work day. Process types 95 and 115 look at the earliest
    ''' change with SalaryStatus 0. A work day before that change's date uses the employee's stored
    ''' Salary, and any later day uses NewSalary. Other types take the first change dated on or
    ''' after the work day.
    ''' </summary>
    Public Function BaseOTperHour_Minute() As Double
        Dim int1 As Double = 0
        If M_Declared.LoginTime.TypeProcess = 95 Or M_Declared.LoginTime.TypeProcess = 115 Then
            Try
                ' FileSystem.Reset closes any files opened with FileOpen. The empty Catch covers
                ' the case where the table has not been created yet.
                ds_Table.Tables("ChangeSalaly").Clear()
                FileSystem.Reset()
            Catch ex As Exception

            End Try
            sqlStr = " SELECT   top 1 PNT_ChangeSalary.* " & _
               " FROM PNT_ChangeSalary  WHERE SalaryStatus=0 and   PersonID = " & TmpPersonID & _
               "   order by ChangeDate asc"
            da_Table.GetDataset(ds_Table, sqlStr, "ChangeSalaly", False)
            If ds_Table.Tables("ChangeSalaly").Rows.Count > 0 Then
                ' .date drops the time part, so a change dated on the work day itself counts as
                ' already in force.
                If Process_in_Day.WorkDay.Date < ds_Table.Tables("ChangeSalaly").Rows(0)("ChangeDate").date Then
                    int1 = Val("" & drEmp("Salary"))
                Else
                    int1 = ds_Table.Tables("ChangeSalaly").Rows(0)("NewSalary")

                End If
            Else
                int1 = Val("" & drEmp("Salary"))
            End If
            Return int1
        End If


        Try
            ds_Table.Tables("ChangeSalaly").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try
        sqlStr = " SELECT   top 1 PNT_ChangeSalary.* " & _
           " FROM PNT_ChangeSalary  WHERE    PersonID = " & TmpPersonID & _
           "  AND  PNT_ChangeSalary.ChangeDate  >='" & M_Num.ConvertDate(Process_in_Day.WorkDay.Date) & "'" & _
           "   order by ChangeDate asc"
        da_Table.GetDataset(ds_Table, sqlStr, "ChangeSalaly", False)

        If ds_Table.Tables("ChangeSalaly").Rows.Count > 0 Then
            ' A work day earlier than the next change uses OldSalary, the pay in force before that
            ' change. A change on the same day uses NewSalary. With no later change, the current
            ' Salary applies.
            If Process_in_Day.WorkDay.Date < ds_Table.Tables("ChangeSalaly").Rows(0)("ChangeDate").date Then
                int1 = ds_Table.Tables("ChangeSalaly").Rows(0)("OldSalary")
            Else
                int1 = ds_Table.Tables("ChangeSalaly").Rows(0)("NewSalary")
            End If
        Else
            int1 = Val("" & drEmp("Salary"))
        End If

        Return int1
    End Function
    ''' <summary>
    ''' Returns the AmountMoney of the first fixed amount found for income code '22' for this person
    ''' and company. If there is no row, it returns 0.
    ''' </summary>
    Function CKIncomFixPositionGalderex() As Double
        Dim int1 As Double

        Dim dr As DataRow
        Try
            ds_Table.Tables("Fix").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try
        sqlStr = " SELECT  PRT_AmountFix.AmountMoney" & _
            " FROM    PR_ConfigIncome INNER JOIN " & _
            " PRT_AmountFix ON " & _
            " PR_ConfigIncome.IncomeAuto =  PRT_AmountFix.IncomeAuto " & _
            " WHERE   PR_ConfigIncome.IncomeCode='22' And  PR_ConfigIncome.ID_Company = " & M_Declared.LoginTime.ID_Company & _
            "  And  PRT_AmountFix.PersonID = " & TmpPersonID
        da_Table.GetDataset(ds_Table, sqlStr, "Fix", False)
        If ds_Table.Tables("Fix").Rows.Count > 0 Then
            int1 = Val("" & ds_Table.Tables("Fix").Rows(0)("AmountMoney"))
        End If
        Return int1
    End Function
    ''' <summary>
    ''' Sums every fixed amount of income type 'A' for this person and company. Cal_BathPerHour adds
    ''' the result to the salary to form the overtime base. With no rows, the sum is 0.
    ''' </summary>
    Function CKIncomFix() As Double
        Dim int1 As Double

        Dim dr As DataRow
        Try
            ds_Table.Tables("Fix").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try
        sqlStr = " SELECT  PRT_AmountFix.AmountMoney" & _
            " FROM    PR_ConfigIncome INNER JOIN " & _
            " PRT_AmountFix ON " & _
            " PR_ConfigIncome.IncomeAuto =  PRT_AmountFix.IncomeAuto " & _
            " WHERE   PR_ConfigIncome.ID_Company = " & M_Declared.LoginTime.ID_Company & _
            " and PR_ConfigIncome.IncomeType='A' " & _
            "  And  PRT_AmountFix.PersonID = " & TmpPersonID
        da_Table.GetDataset(ds_Table, sqlStr, "Fix", False)
        For Each dr In ds_Table.Tables("Fix").Rows
            int1 += Val(dr("AmountMoney"))
        Next
        Return int1
    End Function
    ''' <summary>
    ''' Converts "h:mm" text to minutes, so "8:30" gives 510. Text without a colon makes the index
    ''' of the second part fail, and any such error returns 0.
    ''' </summary>
    Public Function Total_TimeMinute(ByVal s As String) As Integer
        Dim str() As String
        Dim int(2) As Integer
        Try
            str = s.Split(":")
            int(1) = Val("" & str(0) & "") * 60 + Val(str(1))
            Return int(1)
        Catch ex As Exception
            Return 0
        End Try
    End Function

End Class
