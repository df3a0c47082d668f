' Turns an employee's daily time records into period totals on _PeriodID, kept as separate hour
' and minute fields. Both routines use the same shared state: TmpPersonID, the employee row drEmp,
' the DateM/DateD period bounds and the ds_Table/da_Table data cache, and both refill the WDay
' table. Cal_chickenPT copies the summed daily work and six overtime columns straight across, for
' status N only. Cal_HourOTperMonth caps normal work at a required hour figure and moves any
' surplus into an overtime slot. It also covers a shortfall from overtime and records whatever
' stays uncovered as absence.
Option Compare Text
Option Explicit On
Imports TimeAtt.M_Num
Imports System.Data.SqlClient

Partial Public Class C_Process_Month
#Region " Member Variables "
#End Region
    ''' <summary>
    ''' Resets every period total, then reloads work and overtime minutes from TAM_TimeDay only for
    ''' status N, so other statuses end with all totals at zero. The date range comes from DateM
    ''' when TypeProcessSalary is M and from DateD otherwise.
    ''' </summary>
    Public Sub Cal_chickenPT()
        Dim dr As DataRow, tmpHour As Double
        tmpHour = 0

        '*** ล้างค่าก่อน Process
        _PeriodID.WorkD = 0 : _PeriodID.WorkH = 0 : _PeriodID.WorkM = 0
        _PeriodID.AbsentD = 0 : _PeriodID.AbsentH = 0 : _PeriodID.AbsentM = 0
        _PeriodID.WorkHoliday = 0 ''' วันหยุดร้บ OT
        _PeriodID.HolidayPay = 0 ''' วันหยุด
        _PeriodID.HoridayNoPay = 0 ''' วันหยุดไม่ได้เงิน
        _PeriodID.LeaveDD = 0 : _PeriodID.LeaveDH = 0 : _PeriodID.LeaveDM = 0
        _PeriodID.LeaveID = 0 : _PeriodID.LeaveIH = 0 : _PeriodID.LeaveIM = 0
        _PeriodID.LateB = 0 : _PeriodID.LateH = 0 : _PeriodID.LateM = 0
        _PeriodID.EarlyB = 0 : _PeriodID.EarlyH = 0 : _PeriodID.EarlyM = 0
        _PeriodID.OT1N_B = 0 : _PeriodID.OT1N_H = 0 : _PeriodID.OT1N_M = 0
        _PeriodID.OT2N_B = 0 : _PeriodID.OT2N_H = 0 : _PeriodID.OT2N_M = 0
        _PeriodID.OT3N_B = 0 : _PeriodID.OT3N_H = 0 : _PeriodID.OT3N_M = 0
        _PeriodID.OT4N_B = 0 : _PeriodID.OT4N_H = 0 : _PeriodID.OT4N_M = 0
        _PeriodID.OT5N_B = 0 : _PeriodID.OT5N_H = 0 : _PeriodID.OT5N_M = 0
        _PeriodID.OT6N_B = 0 : _PeriodID.OT6N_H = 0 : _PeriodID.OT6N_M = 0 : _PeriodID.OT6H_M = 0
        _PeriodID.SummerLeave = ""

        '*** การเลิกจ้าง
        If _PeriodID.StatusType = "N" Then
            Dim SDate, EDate As Date
            If (drEmp("TypeProcessSalary") & "") = "M" Then
                SDate = DateM(1)
                EDate = DateM(2)
            Else
                SDate = DateD(1)
                EDate = DateD(2)
            End If

            ' Clearing WDay first keeps rows from an earlier call out of this result; the Try
            ' covers the first call, when the table may not exist yet and Tables returns Nothing.
            Try : ds_Table.Tables("WDay").Clear() : Catch ex As Exception : End Try
            sqlStr = "  SELECT   sum(C_DayInc_D) as Inc,  sum(OTH1) as OT1, sum(OTH2) as OT2, sum(OTH3) as OT3, sum(OTH4) as OT4, " & _
                     "Sum(OTH5) as OT5, Sum(OTH6) as OT6 " & _
                     "FROM TAM_TimeDay Where TAM_TimeDay.PersonID=" & TmpPersonID & " and  TAM_TimeDay.WorkDay Between '" & ConvertDate(SDate) & "' AND '" & ConvertDate(EDate) & "' "
            da_Table.GetDataset(ds_Table, sqlStr, "WDay", False)

            ' A SUM with no GROUP BY returns exactly one row, so Rows(0) exists even for an empty
            ' range; the sums are then NULL, and appending an empty string before Val turns them
            ' into 0.
            dr = ds_Table.Tables("WDay").Rows(0)

            _PeriodID.WorkD = 0
            ' Minutes are split by integer division and remainder, so an Inc of 10,530 gives WorkH
            ' 175 and WorkM 30, while the day count stays at zero.
            _PeriodID.WorkH = Val(dr("Inc") & "") \ 60
            _PeriodID.WorkM = Val(dr("Inc") & "") Mod 60

            _PeriodID.OT1N_H = Val(dr("OT1") & "") \ 60
            _PeriodID.OT1N_M = Val(dr("OT1") & "") Mod 60
            _PeriodID.OT2N_H = Val(dr("OT2") & "") \ 60
            _PeriodID.OT2N_M = Val(dr("OT2") & "") Mod 60
            _PeriodID.OT3N_H = Val(dr("OT3") & "") \ 60
            _PeriodID.OT3N_M = Val(dr("OT3") & "") Mod 60
            _PeriodID.OT4N_H = Val(dr("OT4") & "") \ 60
            _PeriodID.OT4N_M = Val(dr("OT4") & "") Mod 60
            _PeriodID.OT5N_H = Val(dr("OT5") & "") \ 60
            _PeriodID.OT5N_M = Val(dr("OT5") & "") Mod 60
            _PeriodID.OT6N_H = Val(dr("OT6") & "") \ 60
            _PeriodID.OT6N_M = Val(dr("OT6") & "") Mod 60

        End If

    End Sub
    ''' <summary>
    ''' Settles the period against a required hour total, but only when the person's OT code is
    ''' above zero; otherwise the _PeriodID totals are left as they were. Every error inside is
    ''' swallowed by the outer Try, so a failure partway through leaves the totals partly filled.
    ''' </summary>
    Public Sub Cal_HourOTperMonth()
        Dim dr As DataRow, tmpHour As Double
        Dim SDate, EDate As Date
        tmpHour = 0

        Try : ds_Table.Tables("TAP_TimSheet_LogWorkOT").Clear() : Catch ex As Exception : End Try
        ' Starting from PNT_Person returns a row whenever the person exists; the period filter
        ' sits in the join, so a missing LogWork row gives a NULL TotalH rather than no row. Only
        ' the first row is read if the joins yield several.
        sqlStr = "   Select   TAP_TimSheet_LogWork.TotalH    ,TAP_TimSheet_LogWorkOT.OT From PNT_Person LEFT OUTER JOIN  TAP_TimSheet_LogWorkOT  ON PNT_Person.PersonID = TAP_TimSheet_LogWorkOT.PersonID   " & _
          "LEFT OUTER JOIN  TAP_TimSheet_LogWork  ON PNT_Person.PersonID = TAP_TimSheet_LogWork.PersonID      and  (  TAP_TimSheet_LogWork.Y_=" & tmpYear & " and TAP_TimSheet_LogWork.M_=" & tmpMoth & " and TAP_TimSheet_LogWork.P_=" & tmpPeriod & "  ) " & _
          " Where PNT_Person.PersonID = " & TmpPersonID
        da_Table.GetDataset(ds_Table, sqlStr, "TAP_TimSheet_LogWorkOT", False)

        Try
            If ds_Table.Tables("TAP_TimSheet_LogWorkOT").Rows.Count > 0 Then

                If Val(ds_Table.Tables("TAP_TimSheet_LogWorkOT").Rows(0)("OT") & "") > 0 Then
                    ' tmpHour is the required normal time for the period in hours; a NULL TotalH
                    ' makes it 0.
                    tmpHour = Val(ds_Table.Tables("TAP_TimSheet_LogWorkOT").Rows(0)("TotalH") & "")

                    '*** ล้างค่า OT ก่อน Process
                    _PeriodID.WorkD = 0 : _PeriodID.WorkH = 0 : _PeriodID.WorkM = 0
                    ' Unlike Cal_chickenPT, leave, late, early and holiday totals and OT6N_B are
                    ' not reset here, so they keep whatever values they already hold.
                    _PeriodID.AbsentD = 0 : _PeriodID.AbsentH = 0 : _PeriodID.AbsentM = 0
                    _PeriodID.OT1N_B = 0 : _PeriodID.OT1N_H = 0 : _PeriodID.OT1N_M = 0
                    _PeriodID.OT2N_B = 0 : _PeriodID.OT2N_H = 0 : _PeriodID.OT2N_M = 0
                    _PeriodID.OT3N_B = 0 : _PeriodID.OT3N_H = 0 : _PeriodID.OT3N_M = 0
                    _PeriodID.OT4N_B = 0 : _PeriodID.OT4N_H = 0 : _PeriodID.OT4N_M = 0
                    _PeriodID.OT5N_B = 0 : _PeriodID.OT5N_H = 0 : _PeriodID.OT5N_M = 0
                    _PeriodID.OT6N_H = 0 : _PeriodID.OT6N_M = 0 : _PeriodID.OT6H_M = 0
                    _PeriodID.SummerLeave = ""

                    ' Only statuses N and P are settled; any other status keeps the zeroed totals.
                    If (_PeriodID.StatusType = "N") Or (_PeriodID.StatusType = "P") Then
                        If (drEmp("TypeProcessSalary") & "") = "M" Then
                            SDate = DateM(1)
                            EDate = DateM(2)
                        Else
                            SDate = DateD(1)
                            EDate = DateD(2)
                        End If

                        Try : ds_Table.Tables("WDay").Clear() : Catch ex As Exception : End Try
                        sqlStr = "  SELECT   sum(C_DayInc_D) as Inc,  sum(OTH1) as OT1, sum(OTH2) as OT2, sum(OTH3) as OT3, sum(OTH4) as OT4, " & _
                                 "Sum(OTH5) as OT5, Sum(OTH6) as OT6 " & _
                                 "FROM TAM_TimeDay Where TAM_TimeDay.PersonID=" & TmpPersonID & " and  TAM_TimeDay.WorkDay Between '" & ConvertDate(SDate) & "' AND '" & ConvertDate(EDate) & "' "
                        da_Table.GetDataset(ds_Table, sqlStr, "WDay", False)

                        dr = ds_Table.Tables("WDay").Rows(0)
                        ' All six overtime columns are folded into OT1, so from here on OT1 holds
                        ' the period's whole overtime in minutes and OT2 to OT6 are not read
                        ' again.
                        dr("OT1") = Val(dr("OT1") & "") + Val(dr("OT2") & "") + Val(dr("OT3") & "") + _
                                    Val(dr("OT4") & "") + Val(dr("OT5") & "") + Val(dr("OT6") & "")

                        ' Type 356 writes the summary as hours:minutes plus a combined work and
                        ' overtime total, while any other type writes decimal hours. For example,
                        ' Inc 9,000 and OT1 900 give 150:00, 15:00 and 165:00.
                        Select Case M_Declared.LoginTime.TypeProcess
                            Case 356
                                _PeriodID.SummerLeave = "ชม.ทำงานปกติกำหนด =" & tmpHour & _
                                      "  ชมการทำงาน = " & Val(dr("Inc") & "") \ 60 & ":" & Format(Val(dr("Inc") & "") Mod 60, "00") & _
                                      "  ชมโอที = " & Val(dr("OT1") & "") \ 60 & ":" & Format(Val(dr("OT1") & "") Mod 60, "00") & _
                                      " = " & (Val(dr("Inc") & "") + Val(dr("OT1") & "")) \ 60 & ":" & Format((Val(dr("Inc") & "") + Val(dr("OT1") & "")) Mod 60, "00")
                            Case Else
                                _PeriodID.SummerLeave = "ชมการทำงานปกติที่กำหนด =" & tmpHour & _
                                      "  ชมการทำงาน = " & Format(Val(dr("Inc") & "") / 60, "#.00") & _
                                      "  ชมโอที = " & Format(Val(dr("OT1") & "") / 60, "##.00")

                        End Select


                        ' With tmpHour 160, an Inc of 9,900 exceeds 9,600 minutes, so WorkH
                        ' becomes 160 and Inc keeps the 300-minute surplus while OT1 is untouched.
                        ' Exactly equal minutes take the Else branch with a zero shortfall.
                        If Val(dr("Inc") & "") / 60 > tmpHour Then
                            _PeriodID.WorkD = 0 : _PeriodID.WorkH = tmpHour : _PeriodID.WorkM = 0
                            dr("Inc") = Val(dr("Inc") & "") - (tmpHour * 60)

                        Else
                            ' When work and overtime together reach the required minutes, the full
                            ' figure is credited; otherwise only the combined minutes are. For
                            ' example, Inc 9,000 with OT1 300 gives 9,300, so WorkH is 155 and
                            ' WorkM is 0.
                            If Val(dr("Inc") & "") + dr("OT1") >= tmpHour * 60 Then
                                _PeriodID.WorkD = 0 : _PeriodID.WorkH = tmpHour : _PeriodID.WorkM = 0
                            Else
                                _PeriodID.WorkD = 0
                                _PeriodID.WorkH = (Val((dr("Inc") & "")) + dr("OT1")) \ 60
                                _PeriodID.WorkM = (Val((dr("Inc") & "")) + dr("OT1")) Mod 60

                            End If

                            ' Inc now holds the shortfall, and overtime is spent to cover it. Inc
                            ' 9,000 with OT1 900 leaves a 600 shortfall and 300 overtime minutes;
                            ' with OT1 300 the result is -300.
                            dr("Inc") = (tmpHour * 60) - Val(dr("Inc") & "")
                            dr("OT1") = dr("OT1") - dr("Inc")
                            If dr("OT1") < 0 Then
                                ' A negative remainder is the shortfall that overtime could not
                                ' cover, and it becomes absence: 300 minutes give AbsentH 5 and
                                ' AbsentM 0, and no overtime is left.
                                dr("OT1") = (-1) * dr("OT1")
                                _PeriodID.AbsentH = Val(dr("OT1")) \ 60
                                _PeriodID.AbsentM = Val(dr("OT1")) Mod 60
                                dr("OT1") = 0

                                Select Case M_Declared.LoginTime.TypeProcess
                                    Case 356
                                        ' Type 356 also sets ckLogWorkOT to flag the uncovered
                                        ' shortfall.
                                        _PeriodID.ckLogWorkOT = 1
                                    Case Else
                                End Select

                            End If

                            ' Inc is zeroed so that the surplus block below runs only when normal
                            ' work exceeded the requirement.
                            dr("Inc") = 0
                        End If

                        ' Surplus normal minutes become overtime. Code 6 adds them to OT6;
                        ' otherwise Select Case 1 picks the first of Companysetup.OT(1) to OT(5)
                        ' whose value is 1 and assigns, not adds, that slot. If none equals 1, the
                        ' surplus is dropped.
                        If dr("Inc") > 0 Then
                            Try
                                If Val(ds_Table.Tables("TAP_TimSheet_LogWorkOT").Rows(0)("OT") & "") = 6 Then
                                    With _PeriodID
                                        .OT6N_H += (dr("Inc") \ 60)
                                        ' OT6N_M was reset to zero above, so after this add it is
                                        ' still below 60.
                                        .OT6N_M += (dr("Inc") Mod 60)
                                    End With
                                Else
                                    Select Case 1
                                        Case Companysetup.OT(1)
                                            _PeriodID.OT1N_H = dr("Inc") \ 60
                                            _PeriodID.OT1N_M = dr("Inc") Mod 60
                                        Case Companysetup.OT(2)
                                            _PeriodID.OT2N_H = dr("Inc") \ 60
                                            _PeriodID.OT2N_M = dr("Inc") Mod 60
                                        Case Companysetup.OT(3)
                                            _PeriodID.OT3N_H = dr("Inc") \ 60
                                            _PeriodID.OT3N_M = dr("Inc") Mod 60
                                        Case Companysetup.OT(4)
                                            _PeriodID.OT4N_H = dr("Inc") \ 60
                                            _PeriodID.OT4N_M = dr("Inc") Mod 60
                                        Case Companysetup.OT(5)
                                            _PeriodID.OT5N_H = dr("Inc") \ 60
                                            _PeriodID.OT5N_M = dr("Inc") Mod 60
                                        Case Else
                                    End Select
                                End If
                            Catch ex As Exception
                            End Try
                        End If
                        ' Remaining overtime goes to the slot whose Companysetup.OT value equals
                        ' the person's OT code, checked in order from 1 to 5, with 6 as a fixed
                        ' case after them; an unmatched code drops it.
                        If dr("OT1") > 0 Then
                            Try
                                Select Case Val(ds_Table.Tables("TAP_TimSheet_LogWorkOT").Rows(0)("OT") & "")
                                    Case Companysetup.OT(1)
                                        With _PeriodID
                                            ' These adds can land on a slot that the surplus block
                                            ' already set, and no carry is applied here, so the
                                            ' minute part can pass 59.
                                            .OT1N_H += (dr("OT1") \ 60)
                                            .OT1N_M += (dr("OT1") Mod 60)
                                        End With
                                    Case Companysetup.OT(2)
                                        With _PeriodID
                                            .OT2N_H += (dr("OT1") \ 60)
                                            .OT2N_M += (dr("OT1") Mod 60)
                                        End With
                                    Case Companysetup.OT(3)
                                        With _PeriodID
                                            .OT3N_H += (dr("OT1") \ 60)
                                            .OT3N_M += (dr("OT1") Mod 60)
                                        End With
                                    Case Companysetup.OT(4)
                                        With _PeriodID
                                            .OT4N_H += (dr("OT1") \ 60)
                                            .OT4N_M += (dr("OT1") Mod 60)
                                        End With
                                    Case Companysetup.OT(5)
                                        With _PeriodID
                                            .OT5N_H += (dr("OT1") \ 60)
                                            .OT5N_M += (dr("OT1") Mod 60)
                                        End With
                                    Case 6
                                        With _PeriodID
                                            .OT6N_H += (dr("OT1") \ 60)
                                            .OT6N_M += (dr("OT1") Mod 60)
                                            ' The two adds to OT6N_M can reach up to 118 minutes,
                                            ' so whole hours are carried over; for example, 70
                                            ' minutes become one more hour and 10 minutes.
                                            If .OT6N_M >= 60 Then
                                                .OT6N_H += (.OT6N_M \ 60)
                                                .OT6N_M = .OT6N_M Mod 60
                                            End If
                                        End With
                                    Case Else

                                End Select

                            Catch ex As Exception
                            End Try

                        End If
                    End If
                End If
            End If
        Catch
        End Try

    End Sub


End Class
