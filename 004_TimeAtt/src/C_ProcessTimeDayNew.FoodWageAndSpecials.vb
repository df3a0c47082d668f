' Works out one employee's daily money and minute figures: shift pay and food allowance, a check
' that can cancel a shift-line amount, special allowances from the SP table, and minute counts
' whose rules depend on the login's TypeProcess. The methods read shared state (Process_in_Day,
' tmpProcess_in_Day, Shift_in_Day1, drEmp, Companysetup, ds_Table), which must be filled for the
' day before they run. Ck_Shift_Line only returns a value. CalTimeHour returns minutes and may
' also set Special2 to Special4, and the other methods write Process_in_Day fields. Option Compare
' Text makes string tests such as TypeOT = "h" match "H".
Option Compare Text
Imports TimeAtt.M_Declared

Partial Public Class C_ProcessTimeDayNew

    'Thong tin trong ca

#Region "Tinh tien an, tinh cong in nha may"
    ''' <summary>
    ''' Both slots start at zero, so an unticked CkPayShift or CkPayFood flag writes 0 to Day_Wages
    ''' or Day_Food and clears any earlier value. Slot 0 holds shift pay and slot 1 holds food
    ''' money.
    ''' </summary>
    Public Sub C_Food_Wage()
        Dim tienan(1) As Double
        tienan(1) = 0 : tienan(0) = 0

        Dim kq0 As Boolean = drEmp("CkPayShift")
        If kq0 Then tienan(0) = Ck_ShiftClass()

        kq0 = drEmp("CkPayFood")

        If kq0 Then
            ' Type_Emp "M" takes the shift's N_FoodM amount. Any other type, including an empty
            ' one, takes N_FoodD.
            If Process_in_Day.Type_Emp = "M" Then
                tienan(1) = Shift_in_Day1.N_FoodM
            Else
                tienan(1) = Shift_in_Day1.N_FoodD
            End If
        End If

        Process_in_Day.Day_Wages = tienan(0) : Process_in_Day.Day_Food = tienan(1)
    End Sub

    ''' <summary>
    ''' Returns M_ unchanged, or 0 when the day breaks a rule. A zero input returns at once with the
    ''' default 0.
    ''' </summary>
    Function Ck_Shift_Line(ByVal M_ As Double) As Double
        Dim M_kq As Double = M_
        If M_kq = 0 Then Exit Function
        ' On a normal ("N") day, the amount is lost for lateness over 5, any leave, or any C_Dec.
        ' On any other day it is lost for a check-in at or after Sine_Late, or when OT1 to OT6 sum
        ' to less than HP_PersonID. For example, with HP_PersonID 8, 6 OT hours give 0.
        If Process_in_Day.TypeOT = "N" Then
            If Process_in_Day.Late_Total > 5 Then M_kq = 0
            If Process_in_Day.TLeaveD + Process_in_Day.TLeaveI > 0 Then M_kq = 0
            If Process_in_Day.C_Dec > 0 Then M_kq = 0
        Else
            If Process_in_Day.Time_in >= Shift_in_Day1.Sine_Late Then M_kq = 0
            If Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6 >= Companysetup.HP_PersonID Then
            Else
                M_kq = 0
            End If
        End If
        Return M_kq
    End Function

    ''' <summary>
    ''' Builds a day factor md of 0, 0.5 or 1, then prices each positive SP row and stores it in
    ''' tmp_1 to tmp_7 by SP_Code. Only the first shift of the day (OrderShift_in_day "1") is
    ''' priced. Otherwise the method exits and leaves the tmp fields untouched.
    ''' </summary>
    Sub CalSP_Evvivo()
        If ds_Table.Tables("TAM_ConfigSP").Rows.Count <= 0 Then Exit Sub
        Dim md As Double
        If Process_in_Day.OrderShift_in_day = "1" Then
            ' Each half counts 0.5: the first half needs both punches on tmpProcess_in_Day and no
            ' HA leave, and the second half needs both punches on Process_in_Day and no HB leave.
            If Not tmpProcess_in_Day.CkNO_TimeIn And Not tmpProcess_in_Day.CkNO_TimeOut Then
                If Not Process_in_Day.CkTypeLeave_HA Then
                    md = 0.5
                End If
            End If

            If Not Process_in_Day.CkNO_TimeIn And Not Process_in_Day.CkNO_TimeOut Then
                If Not Process_in_Day.CkTypeLeave_HB Then
                    md = md + 0.5
                End If
            End If

            ' Leave above half of HP_PersonID forces 0, and leave between zero and half forces
            ' 0.5. Leave of exactly half leaves md as it is. For example, with HP_PersonID 8, two
            ' leave hours set md to 0.5, and then a C_Dec of 4 lowers it to 0.
            If Process_in_Day.TLeaveD + Process_in_Day.TLeaveI > Companysetup.HP_PersonID / 2 Then
                md = 0
            End If
            If Process_in_Day.TLeaveD + Process_in_Day.TLeaveI < Companysetup.HP_PersonID / 2 And Process_in_Day.TLeaveD + Process_in_Day.TLeaveI > 0 Then
                md = 0.5
            End If

            If Process_in_Day.C_Dec >= Companysetup.HP_PersonID / 2 Then
                md = Math.Max(0, md - 0.5)
            End If
        Else
            Exit Sub
        End If

        For Each drSP As DataRow In ds_Table.Tables("SP").Rows
            Dim tienSP As Double = Val(drSP("SP_Money") & "")
            If tienSP > 0 Then
                ' Only md of 0 or 0.5 changes the amount. Any other value leaves the full
                ' SP_Money.
                If md = 0 Then tienSP = 0
                If md = 0.5 Then
                    ' On a half day, SP_Type 1 pays in full, type 2 pays half, and any other type
                    ' pays nothing.
                    Select Case Val(drSP("SP_Type") & "")
                        Case 1 : tienSP = tienSP
                        Case 2 : tienSP = tienSP * 0.5
                        Case Else : tienSP = 0
                    End Select
                End If
                ' On an H or HD day, an unticked SP_CkH or SP_CkHD flag puts back the full
                ' SP_Money and undoes any md cut.
                If drSP("SP_CkH") = False And Process_in_Day.TypeOT = "H" Then tienSP = Val(drSP("SP_Money") & "")
                If drSP("SP_CkHD") = False And Process_in_Day.TypeOT = "HD" Then tienSP = Val(drSP("SP_Money") & "")

                If Process_in_Day.TypeOT <> "N" Then
                    ' A ticked SP_CkHDOT on a non-normal day also puts back the full amount, but
                    ' pays 0 if no OT hours were worked.
                    If drSP("SP_CkHDOT") = True Then
                        tienSP = Val(drSP("SP_Money") & "")
                        If Process_in_Day.TypeOT <> "N" And Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6 <= 0 Then tienSP = 0
                    End If
                End If

                ' The lateness and leave checks run last, so they override every restore above.
                If Process_in_Day.Late_Total + Process_in_Day.Beforce_Total > 0 And drSP("SP_Late_Beforce") = True Then
                    tienSP = 0
                End If

                If Process_in_Day.TLeaveD + Process_in_Day.TLeaveI > 0 And drSP("SP_Leave") = True Then
                    tienSP = 0
                End If


                ' Only codes 4 to 10 are kept, and a later row with the same code overwrites an
                ' earlier one. Rows without positive SP_Money write nothing, so their tmp field
                ' keeps its previous value.
                Select Case Val(drSP("SP_Code") & "")
                    Case 4 : Process_in_Day.tmp_1 = tienSP
                    Case 5 : Process_in_Day.tmp_2 = tienSP
                    Case 6 : Process_in_Day.tmp_3 = tienSP
                    Case 7 : Process_in_Day.tmp_4 = tienSP
                    Case 8 : Process_in_Day.tmp_5 = tienSP
                    Case 9 : Process_in_Day.tmp_6 = tienSP
                    Case 10 : Process_in_Day.tmp_7 = tienSP
                End Select
            End If
        Next
    End Sub

    ''' <summary>
    ''' Uses the same md factor as CalSP_Evvivo but adds every SP row into Special1. Special1 is not
    ''' reset here, so calling this twice for a day adds the amounts twice.
    ''' </summary>
    Sub CalSP()
        If ds_Table.Tables("TAM_ConfigSP").Rows.Count <= 0 Then Exit Sub
        Dim md As Double
        If Process_in_Day.OrderShift_in_day = "1" Then
            If Not tmpProcess_in_Day.CkNO_TimeIn And Not tmpProcess_in_Day.CkNO_TimeOut Then
                If Not Process_in_Day.CkTypeLeave_HA Then
                    md = 0.5
                End If
            End If

            If Not Process_in_Day.CkNO_TimeIn And Not Process_in_Day.CkNO_TimeOut Then
                If Not Process_in_Day.CkTypeLeave_HB Then
                    md = md + 0.5
                End If
            End If

            If Process_in_Day.TLeaveD + Process_in_Day.TLeaveI > Companysetup.HP_PersonID / 2 Then
                md = 0
            End If
            If Process_in_Day.TLeaveD + Process_in_Day.TLeaveI < Companysetup.HP_PersonID / 2 And Process_in_Day.TLeaveD + Process_in_Day.TLeaveI > 0 Then
                md = 0.5
            End If

            If Process_in_Day.C_Dec >= Companysetup.HP_PersonID / 2 Then
                md = Math.Max(0, md - 0.5)
            End If
        Else
            Exit Sub
        End If

        For Each drSP As DataRow In ds_Table.Tables("SP").Rows
            Dim tienSP As Double = Val(drSP("SP_Money") & "")
            If md = 0 Then tienSP = 0
            If md = 0.5 Then
                Select Case Val(drSP("SP_Type") & "")
                    Case 1 : tienSP = tienSP
                    Case 2 : tienSP = tienSP * 0.5
                    Case Else : tienSP = 0
                End Select
            End If
            ' Unlike CalSP_Evvivo, an unticked H or HD flag zeroes the amount here instead of
            ' restoring it.
            If drSP("SP_CkH") = False And Process_in_Day.TypeOT = "H" Then tienSP = 0

            If drSP("SP_CkHD") = False And Process_in_Day.TypeOT = "HD" Then tienSP = 0

            ' On a non-normal day, an unticked SP_CkHDOT zeroes the row. A ticked one still pays 0
            ' when there are no OT hours. Normal days skip both checks.
            If drSP("SP_CkHDOT") = False And Process_in_Day.TypeOT <> "N" Then
                tienSP = 0
            Else
                If Process_in_Day.TypeOT <> "N" And Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6 <= 0 Then tienSP = 0
            End If

            If Process_in_Day.Late_Total + Process_in_Day.Beforce_Total > 0 And drSP("SP_Late_Beforce") = True Then
                tienSP = 0
            End If

            If Process_in_Day.TLeaveD + Process_in_Day.TLeaveI > 0 And drSP("SP_Leave") = True Then
                tienSP = 0
            End If

            Process_in_Day.Special1 = Process_in_Day.Special1 + tienSP
        Next
    End Sub

    ''' <summary>
    ''' Returns a minute count whose meaning depends on TypeProcess. Unlisted process types return
    ''' 0.
    ''' </summary>
    Function CalTimeHour() As Integer
        Dim totalminuteActual As Integer = 0
        If M_Declared.LoginTime.TypeProcess = 28 Then 'caculate special
            ' For process 28, a non-normal day with no OT, no Dai_Sp, or no matching shift in
            ' TAM_Obnedor_Sp123 changes nothing and returns 0. Dai_Sp 1, 2 and 3 select Special2,
            ' Special3 and Special4.
            If Not Process_in_Day.TypeOT = "N" And Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6 <= 0 Then
            ElseIf CDbl(Dai_Sp) > 0 And ds_Table.Tables("TAM_Obnedor_Sp123").Rows.Count > 0 Then
                Dim dvSpecial As New DataView(ds_Table.Tables("TAM_Obnedor_Sp123"))
                dvSpecial.RowFilter = "Shift='" & Process_in_Day.ShiftDay & "'"
                If dvSpecial.Count > 0 Then
                    ' Leaving before the break start cancels the selected special allowance.
                    If Not Process_in_Day.Time_Out = Nothing And Process_in_Day.Time_Out < Shift_in_Day1.TimebreakS Then
                        If CDbl(Dai_Sp) = 1 Then Process_in_Day.Special2 = 0
                        If CDbl(Dai_Sp) = 2 Then Process_in_Day.Special3 = 0
                        If CDbl(Dai_Sp) = 3 Then Process_in_Day.Special4 = 0
                    Else
                        ' Minutes are counted from 22:00 on the shift-in date. Midnight to 01:00
                        ' is skipped. For example, a check-out at 02:30 next day gives 120 + 90 =
                        ' 210. Any check-out from midnight to 01:00 gives 120.
                        If Not Process_in_Day.Time_Out = Nothing And (Process_in_Day.Time_Out.Hour >= 22 Or Process_in_Day.Time_Out.Hour <= 8) Then
                            Dim timeEndSpecial As New DateTime(Shift_in_Day1.TimeIn.Year, Shift_in_Day1.TimeIn.Month, Shift_in_Day1.TimeIn.Day, 22, 0, 0)
                            Dim timeEndNight As DateTime = New DateTime(Shift_in_Day1.TimeIn.AddDays(1).Year, Shift_in_Day1.TimeIn.AddDays(1).Month, Shift_in_Day1.TimeIn.AddDays(1).Day, 0, 0, 0)
                            If Process_in_Day.Time_Out <= timeEndNight Then
                                totalminuteActual += DateDiff(DateInterval.Minute, timeEndSpecial, Process_in_Day.Time_Out)
                            ElseIf Process_in_Day.Time_Out > timeEndNight.AddHours(1) Then
                                totalminuteActual += DateDiff(DateInterval.Minute, timeEndSpecial, timeEndNight)
                                totalminuteActual += DateDiff(DateInterval.Minute, timeEndNight.AddHours(1), Process_in_Day.Time_Out)
                            Else
                                totalminuteActual += DateDiff(DateInterval.Minute, timeEndSpecial, timeEndNight)
                            End If
                        Else
                            ' A check-out outside the 22:00 to 08:59 window, or no check-out,
                            ' cancels the allowance and returns 0.
                            If CDbl(Dai_Sp) = 1 Then Process_in_Day.Special2 = 0
                            If CDbl(Dai_Sp) = 2 Then Process_in_Day.Special3 = 0
                            If CDbl(Dai_Sp) = 3 Then Process_in_Day.Special4 = 0
                            Exit Function
                        End If

                        ' CUTTime is read as eight triples of low, high and replacement. The first
                        ' range that holds the leftover minutes of the last hour replaces them.
                        ' For example, with a triple of 45, 59, 60, a count of 170 minutes becomes
                        ' 120 + 60 = 180. If no range matches, the count stays as it is.
                        Dim totalminuteSP As Integer = (totalminuteActual Mod 60)
                        If (totalminuteSP >= CInt(Val(CUTTime(0) & "")) AndAlso totalminuteSP <= CInt(Val(CUTTime(1) & ""))) Then
                            totalminuteActual = totalminuteActual - (totalminuteActual Mod 60) + Val(CUTTime(2) & "")
                        ElseIf (totalminuteSP >= CInt(Val(CUTTime(3) & "")) AndAlso totalminuteSP <= CInt(Val(CUTTime(4) & ""))) Then
                            totalminuteActual = totalminuteActual - (totalminuteActual Mod 60) + Val(CUTTime(5) & "")
                        ElseIf (totalminuteSP >= CInt(Val(CUTTime(6) & "")) AndAlso totalminuteSP <= CInt(Val(CUTTime(7) & ""))) Then
                            totalminuteActual = totalminuteActual - (totalminuteActual Mod 60) + Val(CUTTime(8) & "")
                        ElseIf (totalminuteSP >= CInt(Val(CUTTime(9) & "")) AndAlso totalminuteSP <= CInt(Val(CUTTime(10) & ""))) Then
                            totalminuteActual = totalminuteActual - (totalminuteActual Mod 60) + Val(CUTTime(11) & "")
                        ElseIf (totalminuteSP >= CInt(Val(CUTTime(12) & "")) AndAlso totalminuteSP <= CInt(Val(CUTTime(13) & ""))) Then
                            totalminuteActual = totalminuteActual - (totalminuteActual Mod 60) + Val(CUTTime(14) & "")
                        ElseIf (totalminuteSP >= CInt(Val(CUTTime(15) & "")) AndAlso totalminuteSP <= CInt(Val(CUTTime(16) & ""))) Then
                            totalminuteActual = totalminuteActual - (totalminuteActual Mod 60) + Val(CUTTime(17) & "")
                        ElseIf (totalminuteSP >= CInt(Val(CUTTime(18) & "")) AndAlso totalminuteSP <= CInt(Val(CUTTime(19) & ""))) Then
                            totalminuteActual = totalminuteActual - (totalminuteActual Mod 60) + Val(CUTTime(20) & "")
                        ElseIf (totalminuteSP >= CInt(Val(CUTTime(21) & "")) AndAlso totalminuteSP <= CInt(Val(CUTTime(22) & ""))) Then
                            totalminuteActual = totalminuteActual - (totalminuteActual Mod 60) + Val(CUTTime(23) & "")
                        End If
                        ' The hourly rate in drEmp SpecialN is prorated by the minutes, and the
                        ' rate column is one below the Special field it fills.
                        If CDbl(Dai_Sp) = 1 Then Process_in_Day.Special2 = Val(drEmp("Special1") & "") / 60 * totalminuteActual
                        If CDbl(Dai_Sp) = 2 Then Process_in_Day.Special3 = Val(drEmp("Special2") & "") / 60 * totalminuteActual
                        If CDbl(Dai_Sp) = 3 Then Process_in_Day.Special4 = Val(drEmp("Special3") & "") / 60 * totalminuteActual
                    End If
                End If

            End If
        ElseIf M_Declared.LoginTime.TypeProcess = 307 Then 'theo so phut tron OT
            ' For process 307, only normal days that have both punches are counted. The count is
            ' the time inside the shift: from the later of check-in and shift start to the break
            ' start, plus from the break end to the earlier of check-out and shift end. For
            ' example, a 08:00 to 17:00 shift with a 12:00 to 13:00 break, worked from 08:20 to
            ' 16:30, gives 220 + 210 = 430.
            If Process_in_Day.TypeOT = "N" Then
                If Not Shift_in_Day1 Is Nothing Then
                    If Not Process_in_Day.Time_Out = Nothing And Not Process_in_Day.Time_in = Nothing Then
                        If Not Process_in_Day.Time_in = Nothing And Not Shift_in_Day1.TimebreakS = Nothing Then
                            If Process_in_Day.Time_in <= Shift_in_Day1.TimebreakS Then
                                If Process_in_Day.Time_in <= Shift_in_Day1.TimeIn Then
                                    totalminuteActual = DateDiff(DateInterval.Minute, Shift_in_Day1.TimeIn, Shift_in_Day1.TimebreakS)
                                Else
                                    totalminuteActual = DateDiff(DateInterval.Minute, Process_in_Day.Time_in, Shift_in_Day1.TimebreakS)
                                End If
                            End If
                        End If
                        If Not Process_in_Day.Time_Out = Nothing And Not Shift_in_Day1.TimebreakE = Nothing Then
                            If Process_in_Day.Time_Out > Shift_in_Day1.TimebreakE Then
                                If Process_in_Day.Time_Out <= Shift_in_Day1.TimeOut Then
                                    totalminuteActual += DateDiff(DateInterval.Minute, Shift_in_Day1.TimebreakE, Process_in_Day.Time_Out)
                                Else
                                    totalminuteActual += DateDiff(DateInterval.Minute, Shift_in_Day1.TimebreakE, Shift_in_Day1.TimeOut)
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        Else
            If M_Declared.LoginTime.TypeProcess = 177 Then
                ' For process 177, full leave, or C_Dec equal to HP_PersonID, or C_Dec plus leave
                ' above it, returns HP_PersonID. Otherwise the shift's Total_TimeShift is
                ' returned. Process 177 is not in the list below, so this value is kept.
                If Process_in_Day.CkTypeLeave_Full Or Process_in_Day.C_Dec = Companysetup.HP_PersonID Or Process_in_Day.C_Dec + Process_in_Day.TLeaveI + Process_in_Day.TLeaveD > Companysetup.HP_PersonID Then
                    totalminuteActual = Companysetup.HP_PersonID
                Else
                    totalminuteActual = Shift_in_Day1.Total_TimeShift
                End If
            Else

            End If
            ' These process types use the same clipping as 307, but on any day type and with each
            ' half checked on its own. The morning part replaces the count and the afternoon part
            ' adds to it.
            If M_Declared.LoginTime.TypeProcess = 106 Or M_Declared.LoginTime.TypeProcess = 41 Or M_Declared.LoginTime.TypeProcess = 121 Or M_Declared.LoginTime.TypeProcess = 27 Or M_Declared.LoginTime.TypeProcess = EmName_VB.P15_CYTATRA Or M_Declared.LoginTime.TypeProcess = 57 Then
                If Not Shift_in_Day1 Is Nothing Then
                    If Not Process_in_Day.Time_in = Nothing And Not Shift_in_Day1.TimebreakS = Nothing Then
                        If Process_in_Day.Time_in <= Shift_in_Day1.TimebreakS Then
                            If Process_in_Day.Time_in <= Shift_in_Day1.TimeIn Then
                                totalminuteActual = DateDiff(DateInterval.Minute, Shift_in_Day1.TimeIn, Shift_in_Day1.TimebreakS)
                            Else
                                totalminuteActual = DateDiff(DateInterval.Minute, Process_in_Day.Time_in, Shift_in_Day1.TimebreakS)
                            End If
                        End If
                    End If
                    If Not Process_in_Day.Time_Out = Nothing And Not Shift_in_Day1.TimebreakE = Nothing Then
                        If Process_in_Day.Time_Out > Shift_in_Day1.TimebreakE Then
                            If Process_in_Day.Time_Out <= Shift_in_Day1.TimeOut Then
                                totalminuteActual += DateDiff(DateInterval.Minute, Shift_in_Day1.TimebreakE, Process_in_Day.Time_Out)
                            Else
                                totalminuteActual += DateDiff(DateInterval.Minute, Shift_in_Day1.TimebreakE, Shift_in_Day1.TimeOut)
                            End If
                        End If
                    End If
                End If
            End If
        End If

        Return totalminuteActual
    End Function
#End Region

End Class
