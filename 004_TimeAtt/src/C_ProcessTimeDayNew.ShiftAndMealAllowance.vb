' Works out one day's shift amount and meal amount for the day in Process_in_Day and writes them
' to Day_Wages and Day_Food. Ck_Food_Shift drives the work. It runs gating checks that either
' leave the method or jump to Pay_Day with both amounts still zero. Then it fills the amounts from
' the employee flags, applies rules keyed on LoginTime.TypeProcess, and applies post-Pay_Day
' adjustments. Ck_ShiftClass and the TypeProcess 51 OT additions read the ShiftB table, which only
' Load_ShiftClass fills, so Load_ShiftClass must run first for the day. Option Compare Text makes
' every string test here case-insensitive, so "m" matches "M".
Option Compare Text
Partial Public Class C_ProcessTimeDayNew

    ''' <summary>
    ''' Maps a minute count through CutBeforceD rows 1 to 8, each holding low, high and replacement
    ''' values. The first row whose inclusive range holds CaseOT wins, and row 0 is never read. With
    ''' row 1 = 1, 15, 30, an input of 10 returns 30, while an input matching no row comes back
    ''' unchanged.
    ''' </summary>
    Public Function Cut_Beforce(ByVal CaseOT As Integer) As Integer
        If CaseOT >= CInt(Val(CutBeforceD(1)(0))) AndAlso CaseOT <= CInt(Val(CutBeforceD(1)(1))) Then
            Return CInt(Val(CutBeforceD(1)(2)))
        ElseIf CaseOT >= CInt(Val(CutBeforceD(2)(0))) AndAlso CaseOT <= CInt(Val(CutBeforceD(2)(1))) Then
            Return CInt(Val(CutBeforceD(2)(2)))
        ElseIf CaseOT >= CInt(Val(CutBeforceD(3)(0))) AndAlso CaseOT <= CInt(Val(CutBeforceD(3)(1))) Then
            Return CInt(Val(CutBeforceD(3)(2)))
        ElseIf CaseOT >= CInt(Val(CutBeforceD(4)(0))) AndAlso CaseOT <= CInt(Val(CutBeforceD(4)(1))) Then
            Return CInt(Val(CutBeforceD(4)(2)))
        ElseIf CaseOT >= CInt(Val(CutBeforceD(5)(0))) AndAlso CaseOT <= CInt(Val(CutBeforceD(5)(1))) Then
            Return CInt(Val(CutBeforceD(5)(2)))
        ElseIf CaseOT >= CInt(Val(CutBeforceD(6)(0))) AndAlso CaseOT <= CInt(Val(CutBeforceD(6)(1))) Then
            Return CInt(Val(CutBeforceD(6)(2)))
        ElseIf CaseOT >= CInt(Val(CutBeforceD(7)(0))) AndAlso CaseOT <= CInt(Val(CutBeforceD(7)(1))) Then
            Return CInt(Val(CutBeforceD(7)(2)))
        ElseIf CaseOT >= CInt(Val(CutBeforceD(8)(0))) AndAlso CaseOT <= CInt(Val(CutBeforceD(8)(1))) Then
            Return CInt(Val(CutBeforceD(8)(2)))
        Else
            Return CaseOT
        End If
    End Function

    Public Sub Ck_Food_Shift()
        Dim SFood(1) As Double
        SFood(1) = 0
        SFood(0) = 0
        Dim TimeCut As Double
        ' For TypeProcess 51 with TypeOT "N", every gating check is skipped, and the 51 block
        ' after Pay_Day applies its own attendance cuts instead.
        If M_Declared.LoginTime.TypeProcess = 51 And Process_in_Day.TypeOT = "N" Then

        Else
            ' Leave on a shift flagged ckShiftFood_Leave normally zeroes both amounts by jumping
            ' to Pay_Day before they are computed. TypeProcess 198 instead falls through to the
            ' checks below. TypeProcess 327 zeroes only when the leave equals HP_PersonID.
            If Shift_in_Day1.ckShiftFood_Leave And Process_in_Day.TLeaveD + Process_in_Day.TLeaveI > 0 Then
                If M_Declared.LoginTime.TypeProcess = 16 And CkpayShift_Soltavel Then
                    ' With both punches present, a fixed amount from B_MoneyShiftFix goes into
                    ' Special1 instead, and the method leaves with Day_Food untouched.
                    If Process_in_Day.Time_in <> DateTime.MinValue And Process_in_Day.Time_Out <> DateTime.MinValue Then
                        Process_in_Day.Special1 = Process_in_Day.Special1 + Val(drEmp("B_MoneyShiftFix") & "")
                        Process_in_Day.Day_Wages = 0
                        Exit Sub
                    End If
                End If
                If M_Declared.LoginTime.TypeProcess = 198 Then

                ElseIf M_Declared.LoginTime.TypeProcess = 327 Then
                    If Process_in_Day.TLeaveD + Process_in_Day.TLeaveI = Companysetup.HP_PersonID Then GoTo Pay_Day
                Else
                    GoTo Pay_Day
                End If
            End If

            ' These exits leave before Pay_Day, so Day_Wages and Day_Food keep whatever values
            ' they already held.
            If M_Declared.LoginTime.TypeProcess = 16 And Shift1_Hospital = "+" And Process_in_Day.OrderShift_in_day = "1" Then
                Exit Sub
            End If
            If M_Declared.LoginTime.TypeProcess = 16 And Shift2_Hospital = "+" And Process_in_Day.OrderShift_in_day = "2" Then
                Exit Sub
            End If
            If M_Declared.LoginTime.TypeProcess = 16 And Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6 > 0 Then
                Exit Sub
            End If
            ' When the shift expects a break punch at its start or end and that punch is missing,
            ' both amounts are zero.
            If M_Declared.LoginTime.TypeProcess = 19 Then
                If Shift_in_Day1.Ck_BeforceTimebreak Then
                    If Process_in_Day.TimebreakS = DateTime.MinValue Then GoTo Pay_Day
                End If
                If Shift_in_Day1.ckb_LateTimeBreak Then
                    If Process_in_Day.TimebreakE = DateTime.MinValue Then GoTo Pay_Day
                End If
            End If
            If Shift_in_Day1.Shift_Type Then
                ' Lateness must exceed LateCutShift strictly, but any early leaving at all cuts
                ' the amounts when CkBeforce_N is set.
                If Shift_in_Day1.CkLate_N And Process_in_Day.Late_Total > Shift_in_Day1.LateCutShift Then GoTo Pay_Day
                If Shift_in_Day1.CkBeforce_N And Process_in_Day.Beforce_Total > 0 Then GoTo Pay_Day
            End If
            If M_Declared.LoginTime.TypeProcess = 3 And Process_in_Day.CkTypeLeave_HA Then GoTo Pay_Day
            If Process_in_Day.CkNO_TimeIn Then GoTo Pay_Day
            If Process_in_Day.CkNO_TimeOut Then GoTo Pay_Day
        End If

        ' A GoTo above bypasses these lines, so the amounts reach Pay_Day as zero. Otherwise they
        ' start from the employee's CkPayShift and CkPayFood flags.
        If CBool(drEmp("CkPayShift")) Then SFood(0) = Ck_ShiftClass()
        If CBool(drEmp("CkPayFood")) Then
            If Process_in_Day.Type_Emp = "M" Then
                SFood(1) = Shift_in_Day1.N_FoodM
            Else
                SFood(1) = Shift_in_Day1.N_FoodD
            End If
        End If

        If M_Declared.LoginTime.TypeProcess = 322 Then
            If Shift_in_Day1.ckShiftkiTo And CDbl(Shift_in_Day1.TShiftRam) > 0 Then
                If Process_in_Day.Type_Emp = "M" Then
                    ' The premium goes into OTP1 rather than SFood, and Special1 = 1 marks it.
                    ' With a base of 15000, Dayper_Month 30 and TShiftRam 10, an "M" employee gets
                    ' 15000 / 30 * 0.1 = 50.
                    Process_in_Day.OTP1 = BaseOTperHour_Minute() / Companysetup.Dayper_Month * Val(CDbl(Shift_in_Day1.TShiftRam) / 100)
                Else
                    Process_in_Day.OTP1 = BaseOTperHour_Minute() * Val(CDbl(Shift_in_Day1.TShiftRam) / 100)
                End If
                If Process_in_Day.OTP1 > 0 Then
                    Process_in_Day.OTP1 = CDbl(Format(Process_in_Day.OTP1, ModulClass.CkDigi))
                    Process_in_Day.Special1 = 1
                End If
            End If
        End If

        Select Case M_Declared.LoginTime.TypeProcess
            Case 214
                ' The meal amount is paid only on a day with no leave where minutes worked, less
                ' breaks, reach HP_PersonID. The shift amount is dropped when leave exceeds half
                ' of HP_PersonID or minutes worked fall below half. With HP_PersonID 480, 300
                ' minutes of leave or 230 minutes worked zeroes it.
                SFood(1) = 0
                If Process_in_Day.TLeaveI + Process_in_Day.TLeaveD <= 0 Then
                    If DateDiff(DateInterval.Minute, Process_in_Day.Time_in, Process_in_Day.Time_Out) - Shift_in_Day1.Total_BreakMinute >= Companysetup.HP_PersonID Then
                        If Process_in_Day.Type_Emp = "M" Then
                            SFood(1) = Shift_in_Day1.N_FoodM
                        Else
                            SFood(1) = Shift_in_Day1.N_FoodD
                        End If
                    End If
                End If
                If Process_in_Day.TLeaveI + Process_in_Day.TLeaveD > Companysetup.HP_PersonID / 2 Then SFood(0) = 0
                If SFood(0) > 0 Then
                    If DateDiff(DateInterval.Minute, Process_in_Day.Time_in, Process_in_Day.Time_Out) - Shift_in_Day1.Total_BreakMinute >= Companysetup.HP_PersonID / 2 Then

                    Else
                        SFood(0) = 0
                    End If
                End If
            Case 95
                If Shift_in_Day1.ckShiftkiTo Then
                    ' This replaces the Ck_ShiftClass value only when ckShiftkiTo is set and leave
                    ' is under half of HP_PersonID. For "M", a base of 9000 plus a fixed income of
                    ' 1000 with Dayper_Month 25 gives 10000 / 25 / 8 * 3 = 150 before rounding.
                    If Process_in_Day.TLeaveD + Process_in_Day.TLeaveI < Companysetup.HP_PersonID / 2 Then
                        If Process_in_Day.Type_Emp = "M" Then
                            SFood(0) = (BaseOTperHour_Minute() + InComFix_Velvevex()) / Companysetup.Dayper_Month / 8 * 3
                        Else
                            SFood(0) = BaseOTperHour_Minute() / 8 * 3
                        End If
                        ' The result is rounded to whole Baht by Cut_SBVelvevex.
                        SFood(0) = Cut_SBVelvevex(SFood(0))
                    End If
                End If
            Case 234
                If Shift_in_Day1.ckShiftkiTo Then
                    ' OTP1 briefly holds a minute count, which is half of HP_PersonID less
                    ' early-leave minutes, and is reset to 0 afterwards. With 480 and 30 minutes
                    ' early, 210 minutes at a daily base of 800 gives 800 / 8 * 0.3 * 3.5 = 105.
                    ' Any leave keeps the earlier SFood(0).
                    Process_in_Day.OTP1 = 0
                    If Process_in_Day.TLeaveD + Process_in_Day.TLeaveI = 0 Then
                        Process_in_Day.OTP1 = Companysetup.HP_PersonID / 2 - Process_in_Day.Beforce_Total
                        If Process_in_Day.Type_Emp = "M" Then
                            SFood(0) = BaseOTperHour_Minute() / 26 / 8 * 0.3 * (Process_in_Day.OTP1 / 60)
                        Else
                            SFood(0) = BaseOTperHour_Minute() / 8 * 0.3 * (Process_in_Day.OTP1 / 60)
                        End If
                        SFood(0) = CDbl(Format(SFood(0), ModulClass.CkDigi))
                        If SFood(0) < 0 Then SFood(0) = 0
                    End If
                    Process_in_Day.OTP1 = 0
                End If
            Case 270
                If Shift_in_Day1.ckShiftkiTo Then
                    If Process_in_Day.Type_Emp = "M" Then
                        ' The amount is 15 percent of the base, with the base divided by 26 for
                        ' "M". A negative result is clamped to 0 after rounding.
                        SFood(0) = BaseOTperHour_Minute() / 26 * 0.15
                    Else
                        SFood(0) = BaseOTperHour_Minute() * 0.15
                    End If
                    SFood(0) = CDbl(Format(SFood(0), ModulClass.CkDigi))
                    If SFood(0) < 0 Then SFood(0) = 0
                End If
            Case 138
                If Shift_in_Day1.ckShiftkiTo Then
                    Process_in_Day.OTP1 = 0
                    ' The remaining time is HP_PersonID less leave, C_Dec, lateness and early
                    ' leaving. From half up to just under full, the L(3) percent applies. A full
                    ' remainder or more uses TShiftRam instead, which overwrites OTP1, and each
                    ' case appends a note in both languages.
                    If Companysetup.HP_PersonID - (Process_in_Day.TLeaveD + Process_in_Day.TLeaveI + Process_in_Day.C_Dec + Process_in_Day.Late_Total + Process_in_Day.Beforce_Total) >= Companysetup.HP_PersonID / 2 And Companysetup.HP_PersonID - (Process_in_Day.TLeaveD + Process_in_Day.TLeaveI + Process_in_Day.C_Dec + Process_in_Day.Late_Total + Process_in_Day.Beforce_Total) < Companysetup.HP_PersonID Then
                        If Shift_in_Day1.L(3) > 0 Then
                            Process_in_Day.M_Note &= "[ค่ากะ " & Shift_in_Day1.L(3) & "%]"
                            Process_in_Day.M_Note2 &= "[Shift premium " & Shift_in_Day1.L(3) & "%]"
                            If Process_in_Day.Type_Emp = "M" Then
                                Process_in_Day.OTP1 = BaseOTperHour_Minute() / Companysetup.Dayper_Month * Val(Shift_in_Day1.L(3) / 100)
                            Else
                                Process_in_Day.OTP1 = BaseOTperHour_Minute() * Val(Shift_in_Day1.L(3) / 100)
                            End If
                        End If
                    End If
                    If Companysetup.HP_PersonID - (Process_in_Day.TLeaveD + Process_in_Day.TLeaveI + Process_in_Day.C_Dec + Process_in_Day.Late_Total + Process_in_Day.Beforce_Total) >= Companysetup.HP_PersonID Then
                        If CDbl(Shift_in_Day1.TShiftRam) > 0 Then
                            Process_in_Day.M_Note &= "[ค่ากะ " & Shift_in_Day1.TShiftRam & "%]"
                            Process_in_Day.M_Note2 &= "[Shift premium " & Shift_in_Day1.TShiftRam & "%]"
                            If Process_in_Day.Type_Emp = "M" Then
                                Process_in_Day.OTP1 = BaseOTperHour_Minute() / Companysetup.Dayper_Month * Val(CDbl(Shift_in_Day1.TShiftRam) / 100)
                            Else
                                Process_in_Day.OTP1 = BaseOTperHour_Minute() * Val(CDbl(Shift_in_Day1.TShiftRam) / 100)
                            End If
                        End If
                    End If
                    If Process_in_Day.OTP1 > 0 Then
                        Process_in_Day.OTP1 = CDbl(Format(Process_in_Day.OTP1, ModulClass.CkDigi))
                        Process_in_Day.Special1 = 1
                    End If
                End If
                ' This case exits without reaching Pay_Day, so when under half of the day remains,
                ' Day_Wages and Day_Food keep their prior values.
                If Companysetup.HP_PersonID - (Process_in_Day.TLeaveD + Process_in_Day.TLeaveI + Process_in_Day.C_Dec + Process_in_Day.Late_Total + Process_in_Day.Beforce_Total) >= Companysetup.HP_PersonID / 2 Then
                    Process_in_Day.Day_Wages = SFood(0)
                    Process_in_Day.Day_Food = SFood(1)
                End If
                Exit Sub
        End Select

Pay_Day:
        Process_in_Day.Day_Wages = SFood(0)
        Process_in_Day.Day_Food = SFood(1)

        ' These rules still run after a gating GoTo. For TypeProcess 32, lateness of 60 minutes or
        ' more replaces both zeroed amounts with the N60 values.
        If M_Declared.LoginTime.TypeProcess = 32 And Process_in_Day.Late_Total >= 60 Then
            If Process_in_Day.Type_Emp = "M" Then
                SFood(0) = Shift_in_Day1.N60_ShiftM
                SFood(1) = Shift_in_Day1.N60_FoodM
            Else
                SFood(0) = Shift_in_Day1.N60_ShiftD
                SFood(1) = Shift_in_Day1.N60_FoodD
            End If
            Process_in_Day.Day_Wages = SFood(0)
            Process_in_Day.Day_Food = SFood(1)
        End If

        ' Tiers apply to combined late and early minutes and change only Day_Wages. With L(1) =
        ' 10, L(2) = 30 and L(3) = 60, a total of 45 minutes picks tier 2, and a total below L(1)
        ' keeps the Pay_Day value.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P33_Pigeon And Shift_in_Day1.L(1) > 0 And Process_in_Day.Late_Total + Process_in_Day.Beforce_Total > 0 Then
            If Process_in_Day.Type_Emp = "M" Then
                If Process_in_Day.Late_Total + Process_in_Day.Beforce_Total >= Shift_in_Day1.L(1) And Process_in_Day.Late_Total + Process_in_Day.Beforce_Total < Shift_in_Day1.L(2) Then Process_in_Day.Day_Wages = Shift_in_Day1.MB(1)
                If Process_in_Day.Late_Total + Process_in_Day.Beforce_Total >= Shift_in_Day1.L(2) And Process_in_Day.Late_Total + Process_in_Day.Beforce_Total < Shift_in_Day1.L(3) Then Process_in_Day.Day_Wages = Shift_in_Day1.MB(2)
                If Process_in_Day.Late_Total + Process_in_Day.Beforce_Total >= Shift_in_Day1.L(3) Then Process_in_Day.Day_Wages = Shift_in_Day1.MB(3)
            Else
                If Process_in_Day.Late_Total + Process_in_Day.Beforce_Total >= Shift_in_Day1.L(1) And Process_in_Day.Late_Total + Process_in_Day.Beforce_Total < Shift_in_Day1.L(2) Then Process_in_Day.Day_Wages = Shift_in_Day1.DB(1)
                If Process_in_Day.Late_Total + Process_in_Day.Beforce_Total >= Shift_in_Day1.L(2) And Process_in_Day.Late_Total + Process_in_Day.Beforce_Total < Shift_in_Day1.L(3) Then Process_in_Day.Day_Wages = Shift_in_Day1.DB(2)
                If Process_in_Day.Late_Total + Process_in_Day.Beforce_Total >= Shift_in_Day1.L(3) Then Process_in_Day.Day_Wages = Shift_in_Day1.DB(3)
            End If
        End If

        If M_Declared.LoginTime.TypeProcess = 51 Then
            If Process_in_Day.TypeOT = "N" Then
                ' A missing punch or an out-punch before the break start gives 0. The halving
                ' steps below then act on 0.
                If Process_in_Day.Time_in = DateTime.MinValue Or Process_in_Day.Time_Out = DateTime.MinValue Then
                    Process_in_Day.Day_Wages = 0
                Else
                    If Process_in_Day.Time_Out < Shift_in_Day1.TimebreakS Then Process_in_Day.Day_Wages = 0
                    ' Lateness and early leaving count toward TimeCut only when the matching
                    ' drCutTime flag is False.
                    TimeCut = Process_in_Day.TLeaveD + Process_in_Day.TLeaveI + Process_in_Day.C_Dec
                    If drCutTime("ckOverLateTime") = False Then TimeCut += Process_in_Day.Late_Total
                    If drCutTime("ckOverBeforce") = False Then TimeCut += Process_in_Day.Beforce_Total
                    ' Daily-paid staff use the ckCase "01" and "02" thresholds, and everyone else
                    ' uses "11" and "12". With HP_PersonID 480 and TimeCut 200, 280 minutes
                    ' remain, which is full pay at or above the first threshold, half pay at or
                    ' above the second, and 0 below it.
                    If drEmp("TypeProcessSalary") = "D" Then
                        If Companysetup.HP_PersonID - TimeCut >= CInt(ckCase("01")) Then

                        Else
                            If Companysetup.HP_PersonID - TimeCut >= CInt(ckCase("02")) Then Process_in_Day.Day_Wages = Process_in_Day.Day_Wages / 2
                            If Companysetup.HP_PersonID - TimeCut < CInt(ckCase("02")) Then Process_in_Day.Day_Wages = 0
                        End If
                    Else
                        If Companysetup.HP_PersonID - TimeCut >= CInt(ckCase("11")) Then

                        Else
                            If Companysetup.HP_PersonID - TimeCut >= CInt(ckCase("12")) Then Process_in_Day.Day_Wages = Process_in_Day.Day_Wages / 2
                            If Companysetup.HP_PersonID - TimeCut < CInt(ckCase("12")) Then Process_in_Day.Day_Wages = 0
                        End If
                    End If
                End If
            End If

            If CkShiftClass > 0 Then
                Try
                    ' Rows(0) is read without a row count check, so an empty ShiftB throws here.
                    ' The empty Catch then leaves Day_Wages without the start-of-shift OT amount.
                    If Process_in_Day.OTA_I1 + Process_in_Day.OTA_I2 + Process_in_Day.OTA_I3 + Process_in_Day.OTA_I4 + Process_in_Day.OTA_I5 + Process_in_Day.OTA_I6 >= Val(ds_Table.Tables("ShiftB").Rows(0)("MinuteOT_S2") & "") Then
                        If Process_in_Day.Type_Emp = "M" Then
                            Process_in_Day.Day_Wages = Process_in_Day.Day_Wages + Val(ds_Table.Tables("ShiftB").Rows(0)("MoneyOT_SM2") & "")
                        Else
                            Process_in_Day.Day_Wages = Process_in_Day.Day_Wages + Val(ds_Table.Tables("ShiftB").Rows(0)("MoneyOT_SD2") & "")
                        End If
                    End If
                Catch ex As Exception
                End Try
                Try
                    If ds_Table.Tables("ShiftB").Rows.Count > 0 Then
                        ' The end-of-shift OT minutes OTB1 to OTB5 are compared with MinuteOT_E2,
                        ' and a match adds the money column for the employee type.
                        If Process_in_Day.OTB1 + Process_in_Day.OTB2 + Process_in_Day.OTB3 + Process_in_Day.OTB4 + Process_in_Day.OTB5 >= Val(ds_Table.Tables("ShiftB").Rows(0)("MinuteOT_E2") & "") Then
                            If Process_in_Day.Type_Emp = "M" Then
                                Process_in_Day.Day_Wages += Val(ds_Table.Tables("ShiftB").Rows(0)("MoneyOT_EM2") & "")
                            Else
                                Process_in_Day.Day_Wages += Val(ds_Table.Tables("ShiftB").Rows(0)("MoneyOT_ED2") & "")
                            End If
                        End If
                    End If
                Catch ex As Exception
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads the first AmountMoney row for income code '21' of TmpPersonID, returning 0 when no row
    ''' comes back.
    ''' </summary>
    Public Function InComFix_Velvevex() As Double
        InComFix_Velvevex = 0
        Try
            ' On the first call the "Fix" table may not exist yet, so Tables("Fix") returns
            ' Nothing and the empty Catch absorbs the failed Clear.
            ds_Table.Tables("Fix").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = " SELECT  PRT_AmountFix.AmountMoney FROM    PR_ConfigIncome INNER JOIN  PRT_AmountFix ON  PR_ConfigIncome.IncomeAuto =  PRT_AmountFix.IncomeAuto  WHERE  PR_ConfigIncome.IncomeCode = '21' and  PRT_AmountFix.PersonID = " & TmpPersonID
        da_Table.GetDataset(ds_Table, sqlStr, "Fix", False)
        If ds_Table.Tables("Fix").Rows.Count > 0 Then InComFix_Velvevex = Val(ds_Table.Tables("Fix").Rows(0)("AmountMoney") & "")
    End Function

    ''' <summary>
    ''' Rounds an amount to whole units, keeping the whole part when the hundredths are 0 to 49 and
    ''' adding 1 otherwise. For example, 12.34 gives 12 and 12.75 gives 13. Fractional hundredths
    ''' such as 49.5 are above 49, so they round up.
    ''' </summary>
    Public Function Cut_SBVelvevex(ByVal caseB As Double) As Double
        Dim Baht, Satang As Double
        Try
            Baht = CLng(Fix(caseB * 100)) \ 100
            Satang = caseB * 100 Mod 100
            If Satang >= 0 And Satang <= 49 Then
                Cut_SBVelvevex = Baht
            Else
                Cut_SBVelvevex = Baht + 1
            End If
        Catch ex As Exception
            ' On failure the function returns its own default value of 0.
            Cut_SBVelvevex = Cut_SBVelvevex
        End Try
    End Function

    ''' <summary>
    ''' Rebuilds ShiftB from the ShiftB_Company rows matching the day's ShiftDay and IDClass.
    ''' Ck_ShiftClass and the TypeProcess 51 OT additions read only row 0 of it, and clearing first
    ''' stops rows from an earlier day piling up ahead of the new ones.
    ''' </summary>
    Public Sub Load_ShiftClass()
        If CkShiftClass > 0 Then
            Try
                ds_Table.Tables("ShiftB").Clear()
            Catch ex As Exception
            End Try

            Dim ist As DataRow
            Dim str() As DataRow = ds_Table.Tables("ShiftB_Company").Select("ShiftCode='" & Process_in_Day.ShiftDay & "'  and  ID_Class=" & IDClass)
            If str.Length > 0 Then
                For Each ist In str
                    ds_Table.Tables("ShiftB").ImportRow(ist)
                Next
            End If

        End If
    End Sub
    ''' <summary>
    ''' With shift classes on, the amount comes from ShiftB row 0 and is 0 when ShiftB is empty.
    ''' With shift classes off, it comes from the shift's N_ShiftM or N_ShiftD.
    ''' </summary>
    Public Function Ck_ShiftClass() As Double
        Ck_ShiftClass = 0
        If CkShiftClass > 0 Then
            Try
                If ds_Table.Tables("ShiftB").Rows.Count > 0 Then
                    If Process_in_Day.Type_Emp = "M" Then
                        Ck_ShiftClass = ds_Table.Tables("ShiftB").Rows(0)("ShiftBahtM")
                    Else
                        Ck_ShiftClass = ds_Table.Tables("ShiftB").Rows(0)("ShiftBahtD")
                    End If
                    ' The class amount is paid only when total OTH minutes reach CkOTAllperDay. A
                    ' missing column (TAM_ShiftClass as DB_UpdateDB makes it has none) or a DBNull
                    ' leaves the amount already taken.
                    If Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6 < ds_Table.Tables("ShiftB").Rows(0)("CkOTAllperDay") Then
                        Ck_ShiftClass = 0
                    End If

                End If

            Catch ex As Exception

            End Try
        Else
            If Process_in_Day.Type_Emp = "M" Then
                Ck_ShiftClass = Shift_in_Day1.N_ShiftM
            Else
                Ck_ShiftClass = Shift_in_Day1.N_ShiftD
            End If

        End If

    End Function

End Class
