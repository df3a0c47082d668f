' Totals one person's overtime minutes and day-based wage, food and special amounts from
' TAM_TimeDay over a date range, and writes them onto _PeriodID. The aggregate query fills
' ds_Table's "OTN" table. The method may then fold in carried-over values from TAP_OT_Old_Period
' and may round the minutes through Cut_OT. Each OT total is then split into hours and minutes.
' For tmpPeriod "11" and "12" it finally subtracts the TypeOT 'N' rows from several totals. drEmp,
' drCutTime, CutOTP, TmpPersonID and tmpPeriod must be set before the call.
Option Compare Text
Option Explicit On
Imports System.Data

Partial Public Class C_Process_Month

    ''' <summary>
    ''' Tdate1 and Tdate2 bound WorkDay inclusively through SQL BETWEEN.
    ''' </summary>
    Public Sub _CalOT_galbetor(ByVal Tdate1 As Date, ByVal Tdate2 As Date, ByVal ObmevikDateSalary As Date, ByVal DOT1 As Date)
        Dim drOT As DataRow
        Dim dblTmp As Double
        Dim arrTime() As String
        Dim OTa(2) As Integer
        ' The OT date range is recorded before any early exit, so _PeriodID carries these dates
        ' even when nothing is calculated.
        _PeriodID.SDateOT = Tdate1
        _PeriodID.EDateOT = Tdate2
        ' Employees flagged CkPayOT leave before the reset below, so _PeriodID keeps whatever
        ' totals it already held.
        If drEmp("CkPayOT") = True Then
            Exit Sub
        End If
        Dim cut_time As String = ""
        Dim cut_timeWages As String = ""
        Dim arrFilter1(3) As String

        ' A single-day range on ObmevikDateSalary only raises the flag and returns, leaving the
        ' totals untouched. The flag is not cleared in this method, so on later calls the
        ' StatusType check below loads the carry-over row even when StatusType is not "N".
        If Tdate1 = Tdate2 Then
            If Tdate1 = ObmevikDateSalary And DOT1 = ObmevikDateSalary Then
                ckObmevikSalalyPeiod = True
                Exit Sub
            End If
        End If
        ' Every accumulator is reset here because the rest of the method only adds to or subtracts
        ' from these fields.
        _PeriodID.ShiftN = 0
        _PeriodID.FoodN = 0
        _PeriodID.ShifOT = 0
        _PeriodID.FoodOT = 0
        _PeriodID.ShifOVOT = 0
        _PeriodID.FoodOVOT = 0
        _PeriodID.Special1 = 0
        _PeriodID.Special2 = 0
        _PeriodID.Special3 = 0
        _PeriodID.Special4 = 0

        Try
            ' Clearing throws when "OTN" does not exist yet, as on a first run; the empty Catch
            ' lets the query create it.
            ds_Table.Tables("OTN").Clear()
        Catch ex As Exception
        End Try
        ' A Date equals Nothing when it holds Date.MinValue. The totals are already zeroed at this
        ' point, so an unset range yields all-zero results.
        If Tdate1 = Nothing Then Exit Sub
        If Tdate2 = Nothing Then Exit Sub

        ' Periods "11" and "12" sum every OT column across all TypeOT values; the second pass at
        ' the end subtracts the 'N' share of some totals.
        If tmpPeriod = "11" Or tmpPeriod = "12" Then
            sqlStr = "  SELECT sum(Special1) as s1,  sum(Special2) as s2, sum(Special3) as s3, sum(Special4) as s4, sum(Day_Food) as DF, sum(Day_Wages) as DW " & _
                       " , " & _
                       " sum(Day_WagesOT) as WOT, sum(Day_FoodOT) as FOT, Sum(Day_Food_OverOT) as FVOT, Sum(Day_Wages_OverOT) as WVOT " & _
                       ", " & _
                       "  sum(Day_Special) as Dy, " & _
                       "  sum(OTH1) as OT1, Sum(OTH2) as OT2, sum(OTH3) as OT3, sum(OTH4) as OT4, Sum(OTH5) as OT5, 0 as OT6, Sum(OTHB) OTB, Sum(OTH6B) as OT6B , Sum(OTP1) as OTP1B , Sum(OTP2) as OTP2B, Sum(OTP3) as OTP3B  , Sum(OTP4) as OTP4B , Sum(OTP5) as OTP5B   " & _
                       "    FROM TAM_TimeDay Where TAM_TimeDay.PersonID=" & TmpPersonID & " " & arrFilter1(1) & " " & _
                       "  and  TAM_TimeDay.WorkDay Between '" & M_Num.ConvertDate(Tdate1) & "' AND '" & M_Num.ConvertDate(Tdate2) & "'  " & cut_time & ""
        Else
            ' Other periods sum only TypeOT 'N' rows and only OT2 and OTB. The remaining OT
            ' columns and the food OT sums come back as 0.
            sqlStr = "  SELECT sum(Special1) as s1,  sum(Special2) as s2, sum(Special3) as s3, sum(Special4) as s4, sum(Day_Food) as DF, sum(Day_Wages) as DW " & _
                       " , " & _
                       " sum(Day_WagesOT) as WOT, 0 as FOT, 0 as FVOT, Sum(Day_Wages_OverOT) as WVOT " & _
                       ", " & _
                       "    sum(Day_Special) as Dy , 0 as OT1, sum(OTH2) as OT2, 0 as OT3, 0 as OT4, 0 as OT5, 0 as OT6, Sum(OTHB) as OTB, Sum(Day_Special) as OT6B , 0 as OTP1B ,0 as OTP2B, 0 as OTP3B  , 0 as OTP4B , 0 as OTP5B " & _
                       "  FROM TAM_TimeDay Where TAM_TimeDay.PersonID=" & TmpPersonID & " " & arrFilter1(1) & " " & _
                       "  and  TAM_TimeDay.WorkDay Between '" & M_Num.ConvertDate(Tdate1) & "' AND '" & M_Num.ConvertDate(Tdate2) & "'  " & cut_time & "" & cut_timeWages & " and   TAM_TimeDay.TypeOT='N' "

        End If
        da_Table.GetDataset(ds_Table, sqlStr, "OTN", False)
        ' An aggregate query without GROUP BY returns one row even when no day matches. Its sums
        ' are then null, and & "" turns them into an empty string that Val reads as 0.
        If ds_Table.Tables("OTN").Rows.Count > 0 Then
            drOT = ds_Table.Tables("OTN").Rows(0)
            ' s1 is added again below, so Special1 ends as Dy plus any carried SP1 plus s1.
            _PeriodID.Special1 = _PeriodID.Special1 + Val(drOT("Dy") & "")
            If _PeriodID.StatusType = "N" Or ckObmevikSalalyPeiod Then 'Non สามารถหักล้างกันได้ ถ้าเป็น Extra เอาเวลาที่เหลือ ยกไปคำนวณในรายการต่อไป โดยไม่ต้องเก็บเป็น OT 
                Try
                    Try
                        ds_Table.Tables("TAP_OT_Old_Period").Clear()
                    Catch ex As Exception
                    End Try
                    ' The carry-over row is keyed by person and by the TSYear, TSMonth and
                    ' TSPeriod of the current period; only its first row is used.
                    sqlStr = "Select   TAP_OT_Old_Period.* From TAP_OT_Old_Period Where TAP_OT_Old_Period.PersonID=" & Me.TmpPersonID & " and " & _
                        " Y_='" & _PeriodID.TSYear & "' and M_='" & _PeriodID.TSMonth & "' and  Period_='" & _PeriodID.TSPeriod & "'  "
                    da_Table.GetDataset(ds_Table, sqlStr, "TAP_OT_Old_Period", False)
                    If ds_Table.Tables("TAP_OT_Old_Period").Rows.Count > 0 Then

                        ' Carried amounts go straight into the totals. Carried OT is merged into
                        ' drOT, so the later rounding and hour split see the combined minutes.
                        _PeriodID.ShiftN = _PeriodID.ShiftN + Val(ds_Table.Tables("TAP_OT_Old_Period").Rows(0)("Shift_B") & "")
                        _PeriodID.FoodN = _PeriodID.FoodN + Val(ds_Table.Tables("TAP_OT_Old_Period").Rows(0)("Food_P") & "")
                        _PeriodID.Special1 = _PeriodID.Special1 + Val(ds_Table.Tables("TAP_OT_Old_Period").Rows(0)("SP1") & "")
                        _PeriodID.Special2 = _PeriodID.Special2 + Val(ds_Table.Tables("TAP_OT_Old_Period").Rows(0)("SP2") & "")
                        _PeriodID.Special3 = _PeriodID.Special3 + Val(ds_Table.Tables("TAP_OT_Old_Period").Rows(0)("SP3") & "")
                        _PeriodID.Special4 = _PeriodID.Special4 + Val(ds_Table.Tables("TAP_OT_Old_Period").Rows(0)("SP4") & "")
                        Try
                            ' Carried OT is "H:MM" text converted to minutes: "2:30" gives 2*60+30
                            ' = 150 added to OT1. A null value, or one with no colon, fails this
                            ' Try and skips only this column.
                            arrTime = Split(ds_Table.Tables("TAP_OT_Old_Period").Rows(0)("OT1"), ":")
                            drOT("OT1") = Val(drOT("OT1") & "") + Val(arrTime(0) & "") * 60 + Val(arrTime(1) & "")
                        Catch ex As Exception
                        End Try
                        Try
                            arrTime = Split(ds_Table.Tables("TAP_OT_Old_Period").Rows(0)("OT2"), ":")
                            drOT("OT2") = Val(drOT("OT2") & "") + Val(arrTime(0) & "") * 60 + Val(arrTime(1) & "")
                        Catch ex As Exception
                        End Try
                        Try
                            arrTime = Split(ds_Table.Tables("TAP_OT_Old_Period").Rows(0)("OT3"), ":")
                            drOT("OT3") = Val(drOT("OT3") & "") + Val(arrTime(0) & "") * 60 + Val(arrTime(1) & "")
                        Catch ex As Exception
                        End Try
                        Try
                            arrTime = Split(ds_Table.Tables("TAP_OT_Old_Period").Rows(0)("OT4"), ":")
                            drOT("OT4") = Val(drOT("OT4") & "") + Val(arrTime(0) & "") * 60 + Val(arrTime(1) & "")
                        Catch ex As Exception
                        End Try
                        Try
                            arrTime = Split(ds_Table.Tables("TAP_OT_Old_Period").Rows(0)("OT5"), ":")
                            drOT("OT5") = Val(drOT("OT5") & "") + Val(arrTime(0) & "") * 60 + Val(arrTime(1) & "")
                        Catch ex As Exception
                        End Try
                        Try
                            arrTime = Split(ds_Table.Tables("TAP_OT_Old_Period").Rows(0)("OT6"), ":")
                            ' Both queries return OT6 as 0, so this carried value is the only
                            ' source of OT6 minutes.
                            drOT("OT6") = Val(drOT("OT6") & "") + Val(arrTime(0) & "") * 60 + Val(arrTime(1) & "")

                        Catch ex As Exception

                        End Try

                    End If
                Catch ex As Exception
                End Try
            End If

            'propotion OTP
            If Val(CutOTP(1)(0)) > 0 Then
                ' A failure on one column exits this single Try, leaving that column and every
                ' later one unrounded.
                Try
                    If drCutTime("Ck_CutAllTimeOTP") = True Then
                        ' With Ck_CutAllTimeOTP set, only the minutes past the whole hour go to
                        ' Cut_OT: 150 becomes 150 - 30 + Cut_OT(30).
                        drOT("OT1") = Val(drOT("OT1") & "") - (Val(drOT("OT1") & "") Mod 60) + Cut_OT(Val(drOT("OT1") & "") Mod 60)
                        drOT("OT2") = Val(drOT("OT2") & "") - (Val(drOT("OT2") & "") Mod 60) + Cut_OT(Val(drOT("OT2") & "") Mod 60)
                        drOT("OT3") = Val(drOT("OT3") & "") - (Val(drOT("OT3") & "") Mod 60) + Cut_OT(Val(drOT("OT3") & "") Mod 60)
                        drOT("OT4") = Val(drOT("OT4") & "") - (Val(drOT("OT4") & "") Mod 60) + Cut_OT(Val(drOT("OT4") & "") Mod 60)
                        drOT("OT5") = Val(drOT("OT5") & "") - (Val(drOT("OT5") & "") Mod 60) + Cut_OT(Val(drOT("OT5") & "") Mod 60)
                        drOT("OT6") = Val(drOT("OT6") & "") - (Val(drOT("OT6") & "") Mod 60) + Cut_OT(Val(drOT("OT6") & "") Mod 60)
                    Else
                        ' Otherwise the whole minute total is handed to Cut_OT.
                        drOT("OT1") = Cut_OT(Val(drOT("OT1") & ""))
                        drOT("OT2") = Cut_OT(Val(drOT("OT2") & ""))
                        drOT("OT3") = Cut_OT(Val(drOT("OT3") & ""))
                        drOT("OT4") = Cut_OT(Val(drOT("OT4") & ""))
                        drOT("OT5") = Cut_OT(Val(drOT("OT5") & ""))
                        drOT("OT6") = Cut_OT(Val(drOT("OT6") & ""))

                    End If
                Catch ex As Exception
                End Try

            End If
            ' Minutes are split into whole hours and the remainder: 150 gives OT1N_H = 2 and
            ' OT1N_M = 30.
            _PeriodID.OT1N_H = Val(drOT("OT1") & "") \ 60
            _PeriodID.OT1N_M = Val(drOT("OT1") & "") Mod 60
            _PeriodID.OT2N_H = Val(drOT("OT2") & "") \ 60
            _PeriodID.OT2N_M = Val(drOT("OT2") & "") Mod 60
            _PeriodID.OT3N_H = Val(drOT("OT3") & "") \ 60
            _PeriodID.OT3N_M = Val(drOT("OT3") & "") Mod 60
            _PeriodID.OT4N_H = Val(drOT("OT4") & "") \ 60
            _PeriodID.OT4N_M = Val(drOT("OT4") & "") Mod 60
            _PeriodID.OT5N_H = Val(drOT("OT5") & "") \ 60
            _PeriodID.OT5N_M = Val(drOT("OT5") & "") Mod 60
            _PeriodID.OT6N_H = Val(drOT("OT6") & "") \ 60
            _PeriodID.OT6N_M = Val(drOT("OT6") & "") Mod 60
            ' Day amounts add on top of any carried Shift_B, Food_P and SP values loaded above.
            _PeriodID.ShiftN = _PeriodID.ShiftN + Val(drOT("DW") & "")
            _PeriodID.FoodN = _PeriodID.FoodN + Val(drOT("DF") & "")
            _PeriodID.ShifOT = _PeriodID.ShifOT + Val(drOT("WOT") & "")
            _PeriodID.FoodOT = _PeriodID.FoodOT + Val(drOT("FOT") & "")
            _PeriodID.ShifOVOT = _PeriodID.ShifOVOT + Val(drOT("WVOT") & "")
            _PeriodID.FoodOVOT = _PeriodID.FoodOVOT + Val(drOT("FVOT") & "")
            _PeriodID.Special1 = _PeriodID.Special1 + Val(drOT("s1") & "")
            _PeriodID.Special2 = _PeriodID.Special2 + Val(drOT("s2") & "")
            _PeriodID.Special3 = _PeriodID.Special3 + Val(drOT("s3") & "")
            _PeriodID.Special4 = _PeriodID.Special4 + Val(drOT("s4") & "")

        End If
        ' This pass runs after the totals are built, so for periods "11" and "12" the fields it
        ' touches end up as sums over non-'N' rows.
        If tmpPeriod = "11" Or tmpPeriod = "12" Then
            Try
                ds_Table.Tables("FW").Clear()
            Catch ex As Exception
            End Try

            sqlStr = "  SELECT sum(Special1) as s1,  sum(Special2) as s2, sum(Special3) as s3, sum(Special4) as s4, sum(Day_Food) as DF, sum(Day_Wages) as DW " & _
                       " , " & _
                       " sum(Day_WagesOT) as WOT, sum(Day_FoodOT) as FOT, Sum(Day_Food_OverOT) as FVOT, Sum(Day_Wages_OverOT) as WVOT " & _
                       ", " & _
                       " sum(Day_Special) as Dy " & _
                       " FROM TAM_TimeDay Where TAM_TimeDay.PersonID=" & TmpPersonID & " " & _
                       "  and  TAM_TimeDay.WorkDay Between '" & M_Num.ConvertDate(Tdate1) & "' AND '" & M_Num.ConvertDate(Tdate2) & "' and   TAM_TimeDay.TypeOT='N' "
            da_Table.GetDataset(ds_Table, sqlStr, "FW", False)
            If ds_Table.Tables("FW").Rows.Count > 0 Then
                drOT = ds_Table.Tables("FW").Rows(0)
                ' Example: DW of 10 over all rows and 6 over 'N' rows leaves ShiftN at 4 plus any
                ' carried Shift_B. ShifOT, FoodOT, FoodOVOT and the OT hours are not reduced, so
                ' they keep their all-type sums.
                _PeriodID.ShiftN = _PeriodID.ShiftN - Val(drOT("DW") & "")
                _PeriodID.FoodN = _PeriodID.FoodN - Val(drOT("DF") & "")
                _PeriodID.ShifOVOT = _PeriodID.ShifOVOT - Val(drOT("WVOT") & "")
                _PeriodID.Special1 = _PeriodID.Special1 - Val(drOT("s1") & "")
                _PeriodID.Special2 = _PeriodID.Special2 - Val(drOT("s2") & "")
                _PeriodID.Special3 = _PeriodID.Special3 - Val(drOT("s3") & "")
                _PeriodID.Special4 = _PeriodID.Special4 - Val(drOT("s4") & "")


            End If
        End If

    End Sub

End Class
