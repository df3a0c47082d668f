' Site-specific per-employee calculations for hour quotas, late deductions, OT clearing and food
' allowances, each writing its result into the shared _PeriodID record. Every method reads the
' employee from drEmp and TmpPersonID, builds a query in the shared sqlStr, refills a named table
' in ds_Table through da_Table.GetDataset, then reads the first row or loops the rows. The date
' window comes from DateM when TypeProcessSalary is "M" and from DateD otherwise. Indexes 1 and 2
' bound the work and late figures, and indexes 3 and 4 bound the food sums. Several methods
' overwrite late, absent or OT fields outright, so the order in which callers run them decides
' which figures survive.
Option Compare Text
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Partial Public Class C_Process_Month



    ''' <summary>
    ''' Compares minutes worked in the period with a required-hours quota and turns the excess into
    ''' a single OT amount in OT6N_B, leaving a readable working note in SummerLeave.
    ''' </summary>
    Public Sub Cal_HourOTperMonth_พะเยา()
        Dim row As DataRow
        Dim HPay As Double = 0

        Dim tmpdate1 As DateTime  'วันที่เริ่มต้น
        Dim tmpdate2 As DateTime  'วันที่สิ้นสุด
        Dim DayKanot As Double 'จำนวนวันที่ กำหนดจาก ชม.กำหนด

        ' The table may not exist on the first run, so the failing Clear is swallowed; clearing
        ' first keeps rows from a previous person out of Rows(0).
        Try : ds_Table.Tables("TAP_TimSheet_LogWorkOT").Clear() : Catch ex As Exception : End Try

        ' LogWork is joined only for the tmpYear/tmpMoth/tmpPeriod row. If no such row exists,
        ' TotalH is empty and the method changes nothing except the ShiftN reset at the end.
        sqlStr = "   Select   TAP_TimSheet_LogWork.TotalH    ,TAP_TimSheet_LogWorkOT.OT " & _
           "From PNT_Person LEFT OUTER JOIN  TAP_TimSheet_LogWorkOT  ON PNT_Person.PersonID = TAP_TimSheet_LogWorkOT.PersonID  " & _
           " LEFT OUTER JOIN  TAP_TimSheet_LogWork  ON PNT_Person.PersonID = TAP_TimSheet_LogWork.PersonID  " & _
           "    and  (  TAP_TimSheet_LogWork.Y_=" & tmpYear & " and TAP_TimSheet_LogWork.M_=" & tmpMoth & " and TAP_TimSheet_LogWork.P_=" & tmpPeriod & "  )  " & _
           "Where PNT_Person.PersonID = " & TmpPersonID


        da_Table.GetDataset(ds_Table, sqlStr, "TAP_TimSheet_LogWorkOT", False)
        Try
            If ds_Table.Tables("TAP_TimSheet_LogWorkOT").Rows.Count > 0 Then
                If Val(ds_Table.Tables("TAP_TimSheet_LogWorkOT").Rows(0).Item("TotalH") & "") > 0 Then

                    DayKanot = Val(ds_Table.Tables("TAP_TimSheet_LogWorkOT").Rows(0).Item("TotalH") & "")

                    ' Wipes every work, absent and OT count so that the period carries only the
                    ' quota result worked out below.
                    _PeriodID.WorkD = 0 : _PeriodID.WorkH = 0 : _PeriodID.WorkM = 0
                    _PeriodID.AbsentD = 0 : _PeriodID.AbsentH = 0 : _PeriodID.AbsentM = 0
                    _PeriodID.OT1N_B = 0 : _PeriodID.OT1N_H = 0 : _PeriodID.OT1N_M = 0
                    _PeriodID.OT2N_B = 0 : _PeriodID.OT2N_H = 0 : _PeriodID.OT2N_M = 0
                    _PeriodID.OT3N_B = 0 : _PeriodID.OT3N_H = 0 : _PeriodID.OT3N_M = 0
                    _PeriodID.OT4N_B = 0 : _PeriodID.OT4N_H = 0 : _PeriodID.OT4N_M = 0
                    _PeriodID.OT5N_B = 0 : _PeriodID.OT5N_H = 0 : _PeriodID.OT5N_M = 0
                    _PeriodID.OT6N_H = 0 : _PeriodID.OT6N_M = 0
                    _PeriodID.OT6H_M = 0

                    ' SummerLeave is reused as a free-text trace of the quota, the shortfall and
                    ' the pay arithmetic.
                    _PeriodID.SummerLeave = ""    'ใช้เก็บจำนวนวัน ที่คิดกลับ-เงินที่คิดกลับ

                    If _PeriodID.StatusType = "N" Then  'ปกติ

                        If drEmp("TypeProcessSalary") & "" = "M" Then
                            tmpdate1 = DateM(1)
                            tmpdate2 = DateM(2)
                        Else
                            tmpdate1 = DateD(1)
                            tmpdate2 = DateD(2)
                        End If

                        Try : ds_Table.Tables("WDay").Clear() : Catch ex As Exception : End Try
                        ' C_DayInc_D is summed in minutes, as the /60 and Mod 60 below show. A SUM
                        ' with no matching days still returns one row with nulls, which Val reads
                        ' as 0.
                        sqlStr = "  SELECT   sum(C_DayInc_D) as Inc,  sum(OTH1) as OT1, sum(OTH2) as OT2, sum(OTH3) as OT3, sum(OTH4) as OT4, " & _
                           "Sum(OTH5) as OT5, Sum(OTH6) as OT6 FROM TAM_TimeDay Where TAM_TimeDay.PersonID=" & TmpPersonID & _
                           " and  TAM_TimeDay.WorkDay Between '" & M_Num.ConvertDate(tmpdate1) & "' AND '" & M_Num.ConvertDate(tmpdate2) & "' "
                        da_Table.GetDataset(ds_Table, sqlStr, "WDay", False)
                        row = ds_Table.Tables("WDay").Rows(0)
                        row("OT1") = 0

                        _PeriodID.SummerLeave = "ชม.กำหนด =" & DayKanot & _
                            " ชม.ทำได้ = " & Val(row("Inc") & "") \ 60 & ":" & Format(Val(row("Inc") & "") Mod 60, "00") & " "

                        ' For example, with a quota of 160 and 10200 minutes worked (170 h), WorkH
                        ' becomes 160 and Inc keeps the 600 spare minutes.
                        If Val(row("Inc") & "") / 60 >= DayKanot Then    'ทำตามที่กำหนด
                            _PeriodID.WorkD = 0 : _PeriodID.WorkH = DayKanot : _PeriodID.WorkM = 0

                            row("Inc") = Val(row("Inc") & "") - (DayKanot * 60)

                        Else  'ขาด
                            ' Shortfall case: the hours actually worked are recorded, and Inc is
                            ' reused to hold the missing minutes, which become AbsentH/AbsentM.
                            _PeriodID.WorkD = 0 : _PeriodID.WorkH = Val(row("Inc") & "") \ 60 : _PeriodID.WorkM = Val(row("Inc") & "") Mod 60
                            row("Inc") = (DayKanot * 60) - Val(row("Inc") & "")

                            _PeriodID.AbsentH = Val(row("Inc")) \ 60
                            _PeriodID.AbsentM = Val(row("Inc")) Mod 60

                            _PeriodID.SummerLeave = _PeriodID.SummerLeave & " ชม.ขาด = " & Val(row("Inc") & "") \ 60 & ":" & Format(Val(row("Inc") & "") Mod 60, "00") & " "
                            _PeriodID.ckLogWorkOT = 1

                            ' Inc is set to 0 so the OT block below is skipped when the quota is
                            ' not met.
                            row("Inc") = 0
                        End If

                        ' Only the existence of spare minutes matters here, not their amount.
                        ' Meeting the quota exactly leaves Inc at 0, so no OT is paid.
                        If row("Inc") > 0 Then 'OT
                            Try
                                ' OT/8 is treated as an hourly rate and scaled by the quota. With
                                ' OT 400 and a quota of 160, HPay = 160 × 50 = 8000, and a ShiftN
                                ' of 9000 gives OT6N_B = 1000.
                                HPay = DayKanot * (Val(ds_Table.Tables("TAP_TimSheet_LogWorkOT").Rows(0).Item("OT") & "") / 8)

                                _PeriodID.SummerLeave = _PeriodID.SummerLeave & " = " & DayKanot & " X " & Format(Val(ds_Table.Tables("TAP_TimSheet_LogWorkOT").Rows(0).Item("OT") & "") / 8, CkDigi) & " = " & HPay
                                _PeriodID.SummerLeave = _PeriodID.SummerLeave & " ค่าเวร =" & _PeriodID.ShiftN & " - " & HPay

                                _PeriodID.OT6N_B = _PeriodID.ShiftN - HPay

                                ' A negative result, where HPay exceeds ShiftN, is floored at 0
                                ' rather than becoming a deduction.
                                If _PeriodID.OT6N_B < 0 Then
                                    _PeriodID.OT6N_B = 0
                                    _PeriodID.SummerLeave = _PeriodID.SummerLeave & " เงิน OT = 0 "
                                Else
                                    ' Format rounds to the CkDigi pattern and returns a string,
                                    ' which is implicitly converted back to a number on
                                    ' assignment.
                                    _PeriodID.OT6N_B = Format(_PeriodID.OT6N_B, CkDigi)
                                    _PeriodID.SummerLeave = _PeriodID.SummerLeave & " เงิน OT = " & _PeriodID.OT6N_B
                                End If
                            Catch ex As Exception
                            End Try
                        End If

                    End If

                End If
            End If
        Catch ex As Exception

        End Try
        ' Runs whatever branch was taken, so ShiftN is consumed after a single call.
        _PeriodID.ShiftN = 0
    End Sub


    ''' <summary>
    ''' Converts each day's late minutes into weighted minutes and stores the total as LateH/LateM;
    ''' LateB is left as it was.
    ''' </summary>
    Public Sub Cal_LateRadLand()

        Dim tmpDate1 As DateTime  'วันที่เริ่มต้น
        Dim tmpDate2 As DateTime  'วันที่สิ้นสุด

        ' Employees flagged CkPayLate get no late time at all.
        If drEmp("CkPayLate") = True Then   'พนง. ชั่วคราว 
            _PeriodID.LateH = 0 : _PeriodID.LateM = 0 : _PeriodID.LateB = 0
        Else
            If drEmp("TypeProcessSalary") = "M" Then
                tmpDate1 = DateM(1)
                tmpDate2 = DateM(2)
            Else
                tmpDate1 = DateD(1)
                tmpDate2 = DateD(2)
            End If

            Try : ds_Table.Tables("Late").Clear() : Catch ex As Exception : End Try
            sqlStr = " SELECT   TAM_TimeDay.Late_TimeIn_Cut FROM  TAM_TimeDay " & _
              "  WHERE TAM_TimeDay.Late_TimeIn_Cut > 0  and TAM_TimeDay.PersonID=" & TmpPersonID & _
              "   and  TAM_TimeDay.WorkDay Between '" & M_Num.ConvertDate(tmpDate1) & "' AND '" & M_Num.ConvertDate(tmpDate2) & "'" & _
              "  order by   TAM_TimeDay.WorkDay asc "

            da_Table.GetDataset(ds_Table, sqlStr, "Late", False)

            Dim iNo As Integer, Sumlate As Double = 0, row As DataRow
            iNo = 1
            For Each row In ds_Table.Tables("Late").Rows
                ' The counter covers every late day, including the long ones, so the fifth and
                ' later late days are charged at 7.5×. For example, lates of 10, 20, 30, 40 and 50
                ' give 15+30+45+60+375 = 525 minutes, which is 8 h 45 m.
                If row("Late_TimeIn_Cut") <= 90 Then
                    If iNo <= 4 Then
                        Sumlate = Sumlate + (row("Late_TimeIn_Cut") * 1.5)
                    Else
                        Sumlate = Sumlate + ((row("Late_TimeIn_Cut") * 1.5) * 5)
                    End If
                Else
                    ' A day late by more than 90 minutes adds a fixed Companysetup.HP_PersonID × 2
                    ' instead of its own minutes.
                    Sumlate += Companysetup.HP_PersonID * 2
                End If

                iNo = iNo + 1
            Next
            _PeriodID.LateH = 0 : _PeriodID.LateM = 0
            ' Integer division and Mod split the weighted minutes into hours and remaining
            ' minutes.
            _PeriodID.LateH = Sumlate \ 60
            _PeriodID.LateM = Sumlate Mod 60

        End If

    End Sub


    ''' <summary>
    ''' Charges a flat amount per late day: LateB = number of days with any late minutes × DecLateB.
    ''' The minutes themselves are ignored.
    ''' </summary>
    Public Sub Cal_ซีวิลมาสเตอร์_202()
        Dim row As DataRow
        Dim iNo As Integer = 0
        Dim tmpDate1 As DateTime  'วันที่เริ่มต้น
        Dim tmpDate2 As DateTime  'วันที่สิ้นสุด

        ' Late fields are zeroed before the status check, so staff whose status is not "N" leave
        ' with no late deduction.
        _PeriodID.LateH = 0 : _PeriodID.LateM = 0 : _PeriodID.LateB = 0

        If _PeriodID.StatusType <> "N" Then Exit Sub


        If drEmp("TypeProcessSalary") = "M" Then
            tmpDate1 = DateM(1)
            tmpDate2 = DateM(2)
        Else
            tmpDate1 = DateD(1)
            tmpDate2 = DateD(2)
        End If

        Try : ds_Table.Tables("Late").Clear() : Catch ex As Exception : End Try
        sqlStr = " SELECT   TAM_TimeDay.Late_TimeIn_Cut FROM  TAM_TimeDay " & _
          "  WHERE TAM_TimeDay.Late_TimeIn_Cut > 0  and TAM_TimeDay.PersonID=" & TmpPersonID & _
          "   and  TAM_TimeDay.WorkDay Between '" & M_Num.ConvertDate(tmpDate1) & "' AND '" & M_Num.ConvertDate(tmpDate2) & "'" & _
          "  order by   TAM_TimeDay.WorkDay asc "

        da_Table.GetDataset(ds_Table, sqlStr, "Late", False)

        If ds_Table.Tables("Late").Rows.Count > 0 Then
            ' For example, 3 late days with DecLateB 50 give a LateB of 150.
            _PeriodID.LateB = ds_Table.Tables("Late").Rows.Count * Val(drEmp("DecLateB") & "")
        End If

    End Sub

    ''' <summary>
    ''' When OT is paid as money (OT_PayBH &gt; 0), wipes the hour, minute and baht figures of OT
    ''' types 1 to 5. OT type 6 is not touched.
    ''' </summary>
    Public Sub SYS_ClarOT()

        If Val(drEmp("OT_PayBH") & "") > 0 Then   ''คิดเป็นเงิน จะ เคลียร์ OT ในชม. เป็น 0 

            _PeriodID.OT1N_H = 0 : _PeriodID.OT1N_M = 0
            _PeriodID.OT2N_B = 0 : _PeriodID.OT2N_H = 0 : _PeriodID.OT2N_M = 0
            _PeriodID.OT3N_B = 0 : _PeriodID.OT3N_H = 0 : _PeriodID.OT3N_M = 0
            _PeriodID.OT4N_B = 0 : _PeriodID.OT4N_H = 0 : _PeriodID.OT4N_M = 0
            _PeriodID.OT5N_B = 0 : _PeriodID.OT5N_H = 0 : _PeriodID.OT5N_M = 0

            _PeriodID.OT1N_B = 0
        End If

    End Sub


    ''' <summary>
    ''' Hands late and absence evaluation to tmpcigma for the salary window and, when it reports
    ''' Ck_Position, takes its totals in place of the time-based figures.
    ''' </summary>
    Public Sub CalLateCima()

        If drEmp("TypeProcessSalary") = "M" Then
            tmpcigma.Cal_Dalbeza(drEmp("PersonID"), DateM(1), DateM(2), drEmp("PositionID"), drEmp("StartDate"), _PeriodID.H_PD)
        Else
            tmpcigma.Cal_Dalbeza(drEmp("PersonID"), DateD(1), DateD(2), drEmp("PositionID"), drEmp("StartDate"), _PeriodID.H_PD)
        End If

        If tmpcigma.Ck_Position = True Then
            _PeriodID.LateH = 0 : _PeriodID.LateM = 0
            ' Late becomes a money amount only, with absence folded into it. The absent and leave
            ' counts are then zeroed, so these figures appear only in LateB.
            _PeriodID.LateB = tmpcigma.TotalDec + tmpcigma.TotalAbsent

            '------- ลา หรือ ขาดงาน = 0
            _PeriodID.AbsentD = 0 : _PeriodID.AbsentH = 0 : _PeriodID.AbsentM = 0
            _PeriodID.LeaveDD = 0 : _PeriodID.LeaveDH = 0 : _PeriodID.LeaveDM = 0
        End If

    End Sub

    ''' <summary>
    ''' Sums per-day food allowances over the food window, indexes 3 and 4, into FoodN, plus the OT
    ''' food fields when CkPayOT is set.
    ''' </summary>
    Public Sub Food_payPeriodOT()
        ' FoodN is reset on both paths. FoodOT and FoodOVOT are reset only on the CkPayOT path,
        ' and the other path leaves them as they were.
        _PeriodID.FoodN = 0
        If drEmp("CkPayOT") = True Then

            _PeriodID.FoodOT = 0 : _PeriodID.FoodOVOT = 0
            If drEmp("TypeProcessSalary") = "M" Then
                sqlStr = "  SELECT  sum(Day_Food) as Food   ,  sum(Day_FoodOT) as FoodOT ,  sum(Day_Food_OverOT) as FoodOVT  " & _
                    " FROM TAM_TimeDay Where TAM_TimeDay.PersonID=" & TmpPersonID & _
                        "  and  TAM_TimeDay.WorkDay Between '" & M_Num.ConvertDate(DateM(3)) & "' AND '" & M_Num.ConvertDate(DateM(4)) & "'  "
            Else
                sqlStr = "  SELECT  sum(Day_Food) as Food ,  sum(Day_FoodOT) as FoodOT ,  sum(Day_Food_OverOT) as FoodOVT  " & _
                                        " FROM TAM_TimeDay Where TAM_TimeDay.PersonID=" & TmpPersonID & _
                                            "  and  TAM_TimeDay.WorkDay Between '" & M_Num.ConvertDate(DateD(3)) & "' AND '" & M_Num.ConvertDate(DateD(4)) & "'  "
            End If

            Try : ds_Table.Tables("Day_Food").Clear() : Catch ex As Exception : End Try
            da_Table.GetDataset(ds_Table, sqlStr, "Day_Food", False)

            ' The aggregate query yields one row even when no days match; its null sums become 0
            ' through Val.
            If ds_Table.Tables("Day_Food").Rows.Count > 0 Then
                _PeriodID.FoodN = Val(ds_Table.Tables("Day_Food").Rows(0).Item("Food") & "")
                _PeriodID.FoodOT = Val(ds_Table.Tables("Day_Food").Rows(0).Item("FoodOT") & "")
                _PeriodID.FoodOVOT = Val(ds_Table.Tables("Day_Food").Rows(0).Item("FoodOVT") & "")
            End If
        Else
            ' Without CkPayOT only the ordinary food sum is read.
            If drEmp("TypeProcessSalary") = "M" Then
                sqlStr = "  SELECT  sum(Day_Food) as Food  FROM TAM_TimeDay Where TAM_TimeDay.PersonID=" & TmpPersonID & _
                    "  and  TAM_TimeDay.WorkDay Between '" & M_Num.ConvertDate(DateM(3)) & "' AND '" & M_Num.ConvertDate(DateM(4)) & "'  "
            Else
                sqlStr = "  SELECT  sum(Day_Food) as Food  FROM TAM_TimeDay Where TAM_TimeDay.PersonID=" & TmpPersonID & _
                    "  and  TAM_TimeDay.WorkDay Between '" & M_Num.ConvertDate(DateD(3)) & "' AND '" & M_Num.ConvertDate(DateD(4)) & "'  "
            End If

            Try : ds_Table.Tables("Day_Food").Clear() : Catch ex As Exception : End Try
            da_Table.GetDataset(ds_Table, sqlStr, "Day_Food", False)

            If ds_Table.Tables("Day_Food").Rows.Count > 0 Then
                _PeriodID.FoodN = Val(ds_Table.Tables("Day_Food").Rows(0).Item("Food") & "")
            End If

        End If

    End Sub

End Class
