' Computes one employee's daily shift money, food money, overtime allowances and the Special1
' bonus, writing each result into a Process_in_Day field. Most methods fill a two-slot array: slot
' 0 holds shift money and slot 1 holds food money. Amounts come from comma-separated lists on
' shift_in_Day1, picked by TypeOT ("N", "H", "HD") and by whether Type_Emp is "M". The drEmp flags
' CkPayShift and CkPayFood decide which money is paid, and LoginTime.TypeProcess switches on
' setup-specific overrides. Option Compare Text makes every string comparison here, such as TypeOT
' = "N", case-insensitive.
Option Compare Text

Imports System.Data.OleDb

Partial Public Class C_ProcessTimeDayNew
    ''' <summary>
    ''' Sets Day_Wages and Day_Food by overwriting them. Each TypeProcess block below runs in order,
    ''' so a later matching block replaces slot 0 or 1 set by an earlier one.
    ''' </summary>
    Public Sub Ck_Food_Shift_H_HD()
        ' Both slots start at zero, so every jump to B1 before the amounts are set stores zeros.
        Dim Day_Wages(1) As Double
        Day_Wages(1) = 0
        Day_Wages(0) = 0
        Try
            ' Val gives 0 for blank or non-numeric text, so such a setting skips the allowance the
            ' same way a read that throws does.
            If Val(cal_OT_person.OT_(1)(17)) = 0 Then
                GoTo B1
            End If
        Catch exj As Exception
            GoTo B1
        End Try
        ' With no OT hours, only TypeProcess 16 on a non-"N" day with both punches present goes
        ' on. It first adds B_MoneyShiftFix to Special1 with +=, so repeated calls for the same
        ' day add it again.
        If Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6 <= 0 Then
            If LoginTime.TypeProcess = 16 And Process_in_Day.TypeOT <> "N" Then
                ' A punch of exactly midnight is treated as no punch here and in the other
                ' methods.
                If Process_in_Day.Time_in <> #12:00:00 AM# And Process_in_Day.Time_Out <> #12:00:00 AM# Then
                    Process_in_Day.Special1 += Val(drEmp("B_MoneyShiftFix") & "")
                Else
                    GoTo B1
                End If
            Else
                GoTo B1
            End If
        End If
        If drEmp("CkPayShift") Then Day_Wages(0) = Ck_ShiftClass()
        If drEmp("CkPayFood") Then
            ' Type_Emp "M" takes the ...M field and any other value takes the ...D field; the same
            ' split recurs below.
            If Process_in_Day.Type_Emp = "M" Then
                Day_Wages(1) = shift_in_Day1.N_FoodM
            Else
                Day_Wages(1) = shift_in_Day1.N_FoodD
            End If
        End If
        ' When leave is under half of HP_PersonID, shift money is replaced. Example for "M": base
        ' 2600, InComFix 0, Dayper_Month 26 gives 2600/26/8*3 = 37.5 before the cut helper on the
        ' next lines.
        If LoginTime.TypeProcess = 95 And shift_in_Day1.ckShiftkiTo Then
            If Process_in_Day.TLeaveD + Process_in_Day.TLeaveI < Companysetup.HP_PersonID / 2 Then
                If Process_in_Day.Type_Emp = "M" Then
                    Day_Wages(0) = (BaseOTperHour_Minute() + InComFix_Velvevex) / Companysetup.Dayper_Month / 8 * 3
                Else
                    Day_Wages(0) = BaseOTperHour_Minute() / 8 * 3
                End If
                Day_Wages(0) = Cut_SBVelvevex(Day_Wages(0))
            End If
        End If
        ' OTP1 briefly holds the OTA1..OTA6 minute total. Example for "M": base 2600 with 120
        ' minutes gives 2600/26/8*0.3*(120/60) = 7.5. OTP1 is reset afterwards so the scratch
        ' value does not stay on the day.
        If LoginTime.TypeProcess = 234 And shift_in_Day1.ckShiftkiTo Then ' tinh ot theo phut
            Process_in_Day.OTP1 = 0
            Process_in_Day.OTP1 = Process_in_Day.OTA1 + Process_in_Day.OTA2 + Process_in_Day.OTA3 + Process_in_Day.OTA4 + Process_in_Day.OTA5 + Process_in_Day.OTA6
            If Process_in_Day.Type_Emp = "M" Then
                Day_Wages(0) = BaseOTperHour_Minute() / 26 / 8 * 0.3 * (Process_in_Day.OTP1 / 60)
            Else
                Day_Wages(0) = BaseOTperHour_Minute() / 8 * 0.3 * (Process_in_Day.OTP1 / 60)
            End If
            ' Format rounds to the ckDigi pattern and returns text, which is converted back to
            ' Double. Negative results are then clamped to zero.
            Day_Wages(0) = Format(Day_Wages(0), ckDigi)
            If Day_Wages(0) < 0 Then
                Day_Wages(0) = 0
            End If
            Process_in_Day.OTP1 = 0
        End If
        ' Both amounts are dropped if the employee arrived after the shift TimeIn or left before
        ' TimeOut. This is checked only when both punches exist, and any exception also zeroes
        ' them.
        If LoginTime.TypeProcess = 212 Then
            Try
                If Process_in_Day.Time_in <> #12:00:00 AM# And Process_in_Day.Time_Out <> #12:00:00 AM# Then
                    If Process_in_Day.Time_in > Shift_in_Day1.TimeIn Or Process_in_Day.Time_Out < Shift_in_Day1.TimeOut Then
                        Day_Wages(0) = 0
                        Day_Wages(1) = 0
                    End If
                End If
            Catch ex As Exception
                Day_Wages(0) = 0
                Day_Wages(1) = 0
            End Try
        End If
        If LoginTime.TypeProcess = 214 Then
            ' OTA6 is not part of this sum, unlike the TypeProcess 234 total above.
            If Process_in_Day.OTA1 + Process_in_Day.OTA2 + Process_in_Day.OTA3 + Process_in_Day.OTA4 + Process_in_Day.OTA5 < Companysetup.HP_PersonID / 2 Then
                Day_Wages(0) = 0
                Day_Wages(1) = 0
            End If
        End If
        ' Shift money becomes 15% of the base, divided by 26 first for "M", replacing any earlier
        ' shift amount.
        If LoginTime.TypeProcess = 270 And shift_in_Day1.ckShiftkiTo Then
            If Process_in_Day.Type_Emp = "M" Then
                Day_Wages(0) = BaseOTperHour_Minute() / 26 * 0.15
            Else
                Day_Wages(0) = BaseOTperHour_Minute() * 0.15
            End If
            Day_Wages(0) = Format(Day_Wages(0), ckDigi)
            If Day_Wages(0) < 0 Then
                Day_Wages(0) = 0
            End If
        End If
' All paths meet here, so the stored values are always whatever the array holds at this point.
B1:
        Process_in_Day.Day_Wages = Day_Wages(0)
        Process_in_Day.Day_Food = Day_Wages(1)
        ' Scales only Day_Wages by OTH1..OTH5 against ckCase thresholds "16", "15" and "14". At or
        ' above "16" it stays full, from "15" up it is halved, and below "14" it is zeroed.
        ' Example: thresholds 10, 8 and 4 with a total of 9 halves 100 to 50, while a total of 3
        ' gives 0.
        If LoginTime.TypeProcess = 51 Then
            If Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 >= CInt(ckCase("16")) Then
            Else
                If Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 >= CInt(ckCase("15")) Then
                    Process_in_Day.Day_Wages = Process_in_Day.Day_Wages / 2
                End If
                If Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 < CInt(ckCase("14")) Then
                    Process_in_Day.Day_Wages = 0
                End If
            End If
            Try
                ' Adds a flat sum from the first ShiftB row when OT beyond HP_PersonID reaches
                ' MinuteOT_E2. Example: 600 - 480 = 120 meets a MinuteOT_E2 of 120. Assigning to
                ' the Integer Sum_OT rounds a fractional total. Any exception leaves the halving
                ' result as it is.
                If ds_Table.Tables("ShiftB").Rows.Count > 0 Then
                    Dim Sum_OT As Integer
                    Sum_OT = Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 - Companysetup.HP_PersonID
                    If Sum_OT >= Val(ds_Table.Tables("ShiftB").Rows(0)("MinuteOT_E2") & "") Then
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


    End Sub

    ''' <summary>
    ''' Adds with += to Day_WagesOT and Day_FoodOT, so the caller must reset them between days. With
    ''' no OT hours it adds zeros.
    ''' </summary>
    Public Sub CK_Food_ShiftOT()
        Dim Day_Wages(1) As Double
        Dim ListST() As String
        Day_Wages(1) = 0
        Day_Wages(0) = 0
        If Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6 <= 0 Then
        Else
            ' For shifts with Shift_Type set, lateness beyond LateCutShift or any positive
            ' Beforce_Total forfeits both OT allowances, but only when the matching ck flag is on.
            If shift_in_Day1.Shift_Type = True Then
                If (shift_in_Day1.ckLate_OT And Process_in_Day.Late_Total > shift_in_Day1.LateCutShift) Then
                    GoTo B0
                End If
                If (shift_in_Day1.ckBeforce_OT And Process_in_Day.Beforce_Total > 0) Then
                    GoTo B0
                End If
            End If
            If drEmp("CkPayShift") Then
                If Process_in_Day.Type_Emp = "M" Then
                    ' List position 0 is for "N", 1 for "H" and 2 for "HD". Example: "20,30,40" on
                    ' an "H" day gives 30. Any other TypeOT leaves zero.
                    ListST = Split(Shift_in_Day1.OT_ShiftM, ",")
                Else
                    ListST = Split(Shift_in_Day1.OT_ShiftD, ",")
                End If
                Select Case Process_in_Day.TypeOT
                    Case "N"
                        Day_Wages(0) = Val(ListST(0))
                    Case "H"
                        Day_Wages(0) = Val(ListST(1))
                    Case "HD"
                        Day_Wages(0) = Val(ListST(2))
                End Select
            End If
            If drEmp("CkPayFood") Then
                If Process_in_Day.Type_Emp = "M" Then
                    ListST = Split(Shift_in_Day1.OT_FoodM, ",")
                Else
                    ListST = Split(Shift_in_Day1.OT_FoodD, ",")
                End If
                Select Case Process_in_Day.TypeOT
                    Case "N"
                        Day_Wages(1) = Val(ListST(0))
                    Case "H"
                        Day_Wages(1) = Val(ListST(1))
                    Case "HD"
                        Day_Wages(1) = Val(ListST(2))
                End Select
            End If
        End If
B0:
        Process_in_Day.Day_WagesOT += Day_Wages(0)
        Process_in_Day.Day_FoodOT += Day_Wages(1)
    End Sub
    ''' <summary>
    ''' Overwrites Day_Wages_OverOT and Day_Food_OverOT based on whether total OT reaches
    ''' OverOT_Time.
    ''' </summary>
    Public Sub CK_OVEROT()
        Dim Day_Wages(1) As Double
        Day_Wages(1) = 0
        Day_Wages(0) = 0
        Dim Sum_ As Double
        Sum_ = Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6
        ' A blank OverOT_Time reads as 0, so the lower branch is taken only when Sum_ is negative.
        If Sum_ < Val(shift_in_Day1.OverOT_Time & "") Then
            If LoginTime.TypeProcess = EmName_VB.P38_TORRONEX And Sum_ > 0 Then
                Dim ListST() As String
                ' In this branch Crotron_Shift holds six food amounts: positions 0-2 are N/H/HD
                ' for "M", and 3-5 are the same for other types.
                ListST = Split(shift_in_Day1.Crotron_Shift, ",")
                Select Case Process_in_Day.TypeOT
                    Case "N"
                        If Process_in_Day.Type_Emp = "M" Then
                            Day_Wages(1) = Val(ListST(0) & "")
                        Else
                            Day_Wages(1) = Val(ListST(3) & "")
                        End If
                    Case "H"
                        If Process_in_Day.Type_Emp = "M" Then
                            Day_Wages(1) = Val(ListST(1) & "")
                        Else
                            Day_Wages(1) = Val(ListST(4) & "")
                        End If
                    Case "HD"
                        If Process_in_Day.Type_Emp = "M" Then
                            Day_Wages(1) = Val(ListST(2) & "")
                        Else
                            Day_Wages(1) = Val(ListST(5) & "")
                        End If
                End Select
            End If
        Else
            Dim ListST() As String
            If drEmp("CkPayShift") Then
                If Process_in_Day.Type_Emp = "M" Then
                    If shift_in_Day1.OverTime_ShiftM & "" = "" Then
                        ' Splitting ", , " yields three entries that Val reads as 0, so a blank
                        ' setting still allows indexes 0-2 and pays nothing.
                        ListST = Split(", , ", ",")
                    Else
                        ListST = Split(shift_in_Day1.OverTime_ShiftM, ",")
                    End If
                Else
                    If shift_in_Day1.OverTime_ShiftD & "" = "" Then
                        ListST = Split(", , ", ",")
                    Else
                        ListST = Split(shift_in_Day1.OverTime_ShiftD, ",")
                    End If
                End If
                Select Case Process_in_Day.TypeOT
                    Case "N"
                        Day_Wages(0) = Val(ListST(0))
                    Case "H"
                        Day_Wages(0) = Val(ListST(1))
                    Case "HD"
                        Day_Wages(0) = Val(ListST(2))
                End Select
            End If
            If drEmp("CkPayFood") Then
                If Process_in_Day.Type_Emp = "M" Then
                    If shift_in_Day1.OverTime_FoodM & "" = "" Then
                        ListST = Split(", , ", ",")
                    Else
                        ListST = Split(shift_in_Day1.OverTime_FoodM, ",")
                    End If
                Else
                    If shift_in_Day1.OverTime_FoodD & "" = "" Then
                        ListST = Split(", , ", ",")
                    Else
                        ListST = Split(shift_in_Day1.OverTime_FoodD, ",")
                    End If
                End If
                Select Case Process_in_Day.TypeOT
                    Case "N"
                        Day_Wages(1) = Val(ListST(0))
                    Case "H"
                        Day_Wages(1) = Val(ListST(1))
                    Case "HD"
                        Day_Wages(1) = Val(ListST(2))
                End Select
            End If
            ' TypeProcess 41 adds ShiftOV_Met from the first ShiftB row, but only when shift money
            ' is already positive and CkShiftClass is above zero.
            If Day_Wages(0) > 0 And LoginTime.TypeProcess = 41 Then
                If CkShiftClass > 0 Then
                    If ds_Table.Tables("ShiftB").Rows.Count > 0 Then
                        Day_Wages(0) += Val(ds_Table.Tables("ShiftB").Rows(0)("ShiftOV_Met") & "")
                    End If
                End If
            End If
        End If
        Process_in_Day.Day_Wages_OverOT = Day_Wages(0)
        Process_in_Day.Day_Food_OverOT = Day_Wages(1)
        ' Passes the OT total on so food money on "H"/"HD" days can be topped up.
        If LoginTime.TypeProcess = 51 And Process_in_Day.TypeOT <> "N" And Process_in_Day.Day_Food_OverOT > 0 Then
            Cal_FoodOverOT_VelnoRio(Sum_)
        End If

    End Sub
    ''' <summary>
    ''' Reads Crotron_Shift another way here: position 0 is a minimum OT, 1 and 2 are the H/HD
    ''' top-ups for "M", and 4 and 5 are those for others. Example: "8,50,60,0,40,45" with OT 9 on
    ''' an "H" day for a non-"M" employee adds 40. "N" days add nothing, and an exception, such as
    ''' from a short list, leaves the food amount unchanged.
    ''' </summary>
    Public Sub Cal_FoodOverOT_VelnoRio(ByVal OT As Double)
        Try
            Dim LiseNameShift() As String
            LiseNameShift = Split(shift_in_Day1.Crotron_Shift, ",")
            If OT >= Val(LiseNameShift(0) & "") Then
                Select Case Process_in_Day.TypeOT
                    Case "H"
                        If Process_in_Day.Type_Emp = "M" Then
                            Process_in_Day.Day_Food_OverOT += Val(LiseNameShift(1) & "")
                        Else
                            Process_in_Day.Day_Food_OverOT += Val(LiseNameShift(4) & "")
                        End If
                    Case "HD"
                        If Process_in_Day.Type_Emp = "M" Then
                            Process_in_Day.Day_Food_OverOT += Val(LiseNameShift(2) & "")
                        Else
                            Process_in_Day.Day_Food_OverOT += Val(LiseNameShift(5) & "")
                        End If
                End Select
            End If
        Catch ex As Exception

        End Try

    End Sub
    Public Sub CK_specialOVEROT()
        Dim Day_Wages(1) As Double

        Day_Wages(0) = 0
        Dim Sum_ As Double
        ' One TypeProcess value counts OTH hours here; every other value counts the OTB fields.
        If LoginTime.TypeProcess = EmName_VB.P38_TORRONEX Then

            Sum_ = Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6
        Else
            Sum_ = Process_in_Day.OTB1 + Process_in_Day.OTB2 + Process_in_Day.OTB3 + Process_in_Day.OTB4 + Process_in_Day.OTB5 + Process_in_Day.OTB6
        End If
        If Sum_ < Val(shift_in_Day1.Special_Minute & "") Then
        Else
            Dim ListST() As String
            If Process_in_Day.Type_Emp = "M" Then
                If shift_in_Day1.OverTimeSpecialM & "" = "" Then
                    ' A blank list becomes three blank entries, so the amount reads as 0.
                    ListST = Split(" , , ", ",")
                Else
                    ListST = Split(shift_in_Day1.OverTimeSpecialM, ",")
                End If
            Else
                If shift_in_Day1.OverTimeSpecialD & "" = "" Then
                    ListST = Split(" , , ", ",")
                Else
                    ListST = Split(shift_in_Day1.OverTimeSpecialD, ",")
                End If
            End If
            Select Case Process_in_Day.TypeOT
                Case "N"
                    Day_Wages(0) = Val(ListST(0))
                Case "H"
                    Day_Wages(0) = Val(ListST(1))
                Case "HD"
                    Day_Wages(0) = Val(ListST(2))
            End Select
        End If

        ' With TypeProcess other than 41 the amount is added to Day_Special. With 41 it replaces a
        ' value instead: Day_WagesOT on shifts where Shift_Type is False, unless ckotFmet is "N",
        ' otherwise Day_Special. Replacing Day_WagesOT discards anything CK_Food_ShiftOT added
        ' before.
        If LoginTime.TypeProcess <> 41 Then
            Process_in_Day.Day_Special += Day_Wages(0)
        ElseIf shift_in_Day1.Shift_Type = False Then
            If ckotFmet = "N" Then
            Else
                Process_in_Day.Day_WagesOT = Day_Wages(0)
            End If

        Else
            Process_in_Day.Day_Special = Day_Wages(0)
        End If

    End Sub
    ''' <summary>
    ''' Pays S_Money with += when this is the day's second shift, the previous record was on
    ''' S_Shift1 and this one is on S_Shift2, with all four punches present. The steps below may
    ''' overwrite it, and Special2_ always runs last.
    ''' </summary>
    Public Sub Special1_()
        If Process_in_Day.OrderShift_in_day = "2" Then
            If tmpProcess_in_Day.ShiftDay = drEmp("S_Shift1") & "" And Process_in_Day.ShiftDay = drEmp("S_Shift2") & "" Then
                If tmpProcess_in_Day.CkNO_TimeIn = False And tmpProcess_in_Day.CkNO_TimeOut = False And Process_in_Day.CkNO_TimeIn = False And Process_in_Day.CkNO_TimeOut = False Then
                    Process_in_Day.Special1 += Val(drEmp("S_Money") & "")
                End If
            End If
        End If
        If LoginTime.TypeProcess = EmName_VB.P65_Nortera Then
            ' Here a single punch is enough, and Special1 is replaced rather than added to.
            If Process_in_Day.Time_in <> #12:00:00 AM# Or Process_in_Day.Time_Out <> #12:00:00 AM# Then
                Process_in_Day.Special1 = Val(drEmp("S_Money") & "")
            End If
        End If
        ' Special1 is cleared first, so if the acting table is missing or empty, the thrown error
        ' is swallowed and the value stays 0.
        If LoginTime.TypeProcess = 215 Then
            Process_in_Day.Special1 = 0
            Try
                If ds_ck.Tables("Tmp_EvvivoActing").Rows.Count > 0 Then
                    Call Cal_Acting()
                End If
            Catch ex As Exception

            End Try

        End If
        Special2_()

    End Sub
    Sub Cal_Acting()
        ' The filter keeps rows whose Spare_DateS..Spare_DateE range covers the work day. The
        ' filter is stored in the shared sqlStr field, replacing what it held.
        Me.sqlStr = " ( Spare_DateS <= '" + ConvertDateF(Process_in_Day.WorkDay) + "') AND ( Spare_DateE >= '" + ConvertDateF(Process_in_Day.WorkDay) + "')"
        Dim dr() As DataRow = ds_ck.Tables("Tmp_EvvivoActing").Select(sqlStr)
        If dr.Length > 0 Then
            If Process_in_Day.Time_in <> #12:00:00 AM# And Process_in_Day.Time_Out <> #12:00:00 AM# Then

                ' Normal days pay ActingB from the first matching row only if the lateness,
                ' Beforce, leave and C_Dec totals are all zero. Other days need total OT of at
                ' least HP_PersonID and full coverage of the shift times.
                If Process_in_Day.TypeOT = "N" Then
                    If Process_in_Day.Beforce_Total + Process_in_Day.Late_Total + Process_in_Day.TLeaveD + Process_in_Day.TLeaveI + Process_in_Day.C_Dec = 0 Then
                        Process_in_Day.Special1 = Val(dr(0)("ActingB") & "")
                    End If
                ElseIf Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6 >= Companysetup.HP_PersonID Then
                    If Process_in_Day.Time_in <= Shift_in_Day1.TimeIn And Process_in_Day.Time_Out >= Shift_in_Day1.TimeOut Then
                        Process_in_Day.Special1 = Val(dr(0)("ActingB") & "")
                    End If
                End If
            End If
        End If
    End Sub
End Class
