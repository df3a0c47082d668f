' Computes per-period leave, allowance and overtime figures for one employee by summing daily
' attendance rows from TAM_TimeDay and storing the results on _PeriodID. Each method reads the
' shared TmpPersonID and drEmp, builds its SQL in the shared sqlStr, and loads a named table in
' ds_Table through da_Table, clearing that table first so rows from the previous employee do not
' linger. Dradazo and AlmeZo reuse the same "CkAll" table. SELVILIN_OTSTR writes into Leave slots
' 1 to 8, which CalLeave_brilatia also fills, so the order of calls decides which values survive.
' Option Compare Text makes string tests such as the "M" salary-type check case-insensitive.
Option Compare Text

Imports TimeAtt.ModulClass
Imports System.Data.SqlClient
Imports System.Data

Partial Public Class C_Process_Month

    ''' <summary>
    ''' Totals absence, early-out, lateness and each LeaveI/LeaveD pair for kinds 1 to 20 over
    ''' Tdate1 to Tdate2, with both ends included because SQL BETWEEN is inclusive.
    ''' </summary>
    Sub CalLeave_brilatia(ByVal Tdate1, ByVal Tdate2)
        Dim dr As DataRow
        Dim i As Integer
        Try
            ' On the first call table L may not exist yet; the resulting exception is swallowed so
            ' processing continues.
            ds_Table.Tables("L").Clear()
        Catch
        End Try
      
        sqlStr = " Sum(C_DayAbs_D) as DayAbs  , Sum(Beforce_TimeOut) as Beforce  , sum(Late_TimeIn) as Late    "
        sqlStr &= ",SUM(LeaveI1 + LeaveD1) AS L1,"
        sqlStr &= "SUM(LeaveI2 + LeaveD2) AS L2,"
        sqlStr &= "SUM(LeaveI3 + LeaveD3) AS L3,"
        sqlStr &= "SUM(LeaveI4 + LeaveD4) AS L4,"
        sqlStr &= "SUM(LeaveI5 + LeaveD5) AS L5,"
        sqlStr &= "SUM(LeaveI6 + LeaveD6) AS L6,"
        sqlStr &= "SUM(LeaveI7 + LeaveD7) AS L7,"
        sqlStr &= "SUM(LeaveI8 + LeaveD8) AS L8,"
        sqlStr &= "SUM(LeaveI9 + LeaveD9) AS L9,"
        sqlStr &= "SUM(LeaveI10 + LeaveD10) AS L10,"
        sqlStr &= "SUM(LeaveI11 + LeaveD11) AS L11,"
        sqlStr &= "SUM(LeaveI12 + LeaveD12) AS L12,"
        sqlStr &= "SUM(LeaveI13 + LeaveD13) AS L13,"
        sqlStr &= "SUM(LeaveI14 + LeaveD14) AS L14,"
        sqlStr &= "SUM(LeaveI15 + LeaveD15) AS L15,"
        sqlStr &= "SUM(LeaveI16 + LeaveD16) AS L16,"
        sqlStr &= "SUM(LeaveI17 + LeaveD17) AS L17,"
        sqlStr &= "SUM(LeaveI18 + LeaveD18) AS L18,"
        sqlStr &= "SUM(LeaveI19 + LeaveD19) AS L19,"
        sqlStr &= "SUM(LeaveI20 + LeaveD20) AS L20   "

        ' An aggregate SELECT with no GROUP BY returns exactly one row even when no days match,
        ' and its sums are then NULL.
        sqlStr = "  SELECT   " & sqlStr & _
                    "  FROM TAM_TimeDay Where TAM_TimeDay.PersonID=" & TmpPersonID & _
                    "   and  TAM_TimeDay.WorkDay Between '" & ConvertDate(Tdate1) & "' AND '" & ConvertDate(Tdate2) & "' "


        da_Table.GetDataset(ds_Table, sqlStr, "L", False)
        dr = Nothing
        If ds_Table.Tables("L").Rows.Count > 0 Then
            dr = ds_Table.Tables("L").Rows(0)
            For i = 1 To 20
                ' DBNull & "" gives an empty string and Val of that is 0, so a period with no
                ' attendance rows sets every slot to 0 instead of failing.
                _PeriodID.Leave(i) = Val(dr("L" & i) & "")
            Next
            _PeriodID.SummerABS = Val(dr("DayAbs") & "")
            _PeriodID.Brilanix_MLD = Val(dr("Late") & "")
            _PeriodID.Brilanix_MLI = Val(dr("Beforce") & "")
        End If
    End Sub
    ''' <summary>
    ''' Prorates the flat food allowance VelnoRio_Food for the pay period. It deducts 1/30 of the
    ''' allowance per counted day, stores the remainder in Special1 and writes a Thai explanation
    ''' into SummerLeave.
    ''' </summary>
    Sub Dradazo()
        Dim DatePayOut1 As Date
        Dim DatePayOut2 As Date
        Dim TakeFood() As Double
        Dim xHF As Double ' ลา มา สาย

        ' Monthly-paid staff use the DateM(1)..DateM(2) period; everyone else uses
        ' DateD(1)..DateD(2).
        If drEmp("TypeProcessSalary") & "" = "M" Then
            DatePayOut1 = DateM(1)
            DatePayOut2 = DateM(2)
        Else
            DatePayOut1 = DateD(1)
            DatePayOut2 = DateD(2)
        End If

        ' With no allowance the method returns early, leaving Special1 and SummerLeave at whatever
        ' earlier code set.
        If Val(drEmp("VelnoRio_Food") & "") = 0 Then Exit Sub
        ' Index 0 holds the deduction amount, 1 holds start/exit days and 2 holds
        ' leave-and-absence days.
        ReDim TakeFood(2)
        Try
            ds_Table.Tables("CkAll").Clear()
        Catch
        End Try

        sqlStr = "  SELECT    sum(Ck_Day_Dec) as Dec_ " & _
                ",  Sum(TLeaveD + TLeaveI + C_DayAbs_D) as LeaveAll  FROM TAM_TimeDay Where  " & _
                " TAM_TimeDay.PersonID=" & TmpPersonID & _
                "  and  TAM_TimeDay.WorkDay Between '" & ConvertDate(DatePayOut1) & "' AND '" & ConvertDate(DatePayOut2) & "'   "

        da_Table.GetDataset(ds_Table, sqlStr, "CkAll", False)

        If ds_Table.Tables("CkAll").Rows.Count > 0 Then
            TakeFood(0) = 0
            TakeFood(1) = 0
            TakeFood(2) = 0
            _PeriodID.SummerLeave = " ค่าอาหาร (เหมา/งวด) "
            If Val(ds_Table.Tables("CkAll").Rows(0)("Dec_") & "") > 0 Then
                TakeFood(1) = Val(ds_Table.Tables("CkAll").Rows(0)("Dec_") & "")
                _PeriodID.SummerLeave &= "เริ่มงาน/ออก หักออก=" & TakeFood(1) & " วัน "
            End If

            '' ลา
            If Val(ds_Table.Tables("CkAll").Rows(0)("LeaveAll") & "") > 0 Then
                ' The summed leave and absence is divided by H_PD to express it in days. For
                ' example, 900 with H_PD of 480 gives 1.875.
                TakeFood(2) = Val(ds_Table.Tables("CkAll").Rows(0)("LeaveAll") & "") / _PeriodID.H_PD
                ' If the rounding throws, TakeFood(2) keeps the unrounded quotient.
                Try
                    ' xHF is the whole-day part. For 1.875, Fix(187.5) is 187 and 187 \ 100 is 1.
                    xHF = Fix(TakeFood(2) * 100) \ 100
                    ' The hundredths decide rounding: 87.5 falls in Case Else and gives 2, while
                    ' 1.5 gives 50, which stays at 1, so exactly half a day rounds down.
                    Select Case (TakeFood(2) * 100) Mod 100
                        Case 0 To 50
                            TakeFood(2) = xHF
                        Case Else
                            TakeFood(2) = xHF + 1
                    End Select
                Catch ex As Exception

                End Try

                _PeriodID.SummerLeave &= " ลาขาดงาน รวม=" & TakeFood(2) & " วัน "
            End If

            If TakeFood(1) + TakeFood(2) > 0 Then
                ' Each day costs 1/30 of the allowance. For example, 1500 with 1 exit day and 2
                ' leave days gives 1500 / 30 * 3 = 150.
                TakeFood(0) = Val(drEmp("VelnoRio_Food") & "") / 30 * (TakeFood(1) + TakeFood(2))
                ' Format returns a string rounded to the CkDigi pattern, which is converted back
                ' to Double on assignment.
                TakeFood(0) = Format(TakeFood(0), CkDigi)
                _PeriodID.SummerLeave &= " หักเงิน=" & TakeFood(0) & " บาท "
            End If
            _PeriodID.Special1 = Val(drEmp("VelnoRio_Food") & "") - TakeFood(0)
            _PeriodID.Special1 = Format(_PeriodID.Special1, CkDigi)
            ' Deductions larger than the allowance produce 0, not a negative payment.
            If _PeriodID.Special1 < 0 Then _PeriodID.Special1 = 0
            _PeriodID.SummerLeave &= " =" & Val(drEmp("VelnoRio_Food") & "") & " บาท  คงเหลือ = " & _PeriodID.Special1
        End If
    End Sub
    ''' <summary>
    ''' Grants two attendance allowances for the period: drEmp Special2 goes into _PeriodID.Special3
    ''' and drEmp Special3 into Special4. Both are granted only if normal (TypeOT 'N') days show no
    ''' lateness, early-out, absence or leave of kinds 4, 5 or 9.
    ''' </summary>
    Sub AlmeZo()
        Dim DatePayOut1 As Date
        Dim DatePayOut2 As Date

        If drEmp("TypeProcessSalary") & "" = "M" Then
            DatePayOut1 = DateM(1)
            DatePayOut2 = DateM(2)
        Else
            DatePayOut1 = DateD(1)
            DatePayOut2 = DateD(2)
        End If
        ' Resetting first means every early exit below leaves both allowances unpaid.
        _PeriodID.Special3 = 0
        _PeriodID.Special4 = 0

        ' Someone who joined after the first day of the period gets nothing, but a start date
        ' exactly on DatePayOut1 still qualifies.
        If drEmp("StartDate") > DatePayOut1 And drEmp("StartDate") <= DatePayOut2 Then Exit Sub
        ' Someone who resigned with WorkOut inside the period, with both ends included, also gets
        ' nothing.
        If CK_Resign() Then If WorkOut >= DatePayOut1 And WorkOut <= DatePayOut2 Then Exit Sub
        Try
            ds_Table.Tables("CkAll").Clear()
        Catch
        End Try

        sqlStr = "  SELECT     SUM(Late_TimeIn + Beforce_TimeOut + C_DayAbs_D + LeaveI4 + LeaveI5 + LeaveI9 + LeaveD4 + LeaveD5 + LeaveD9) AS C  " & _
                " ,  Sum(TLeaveD +TLeaveI) as LeaveAll  " & _
                "   FROM TAM_TimeDay " & _
                "Where  TAM_TimeDay.TypeOT='N' and " & _
                "TAM_TimeDay.PersonID=" & TmpPersonID & _
                "  and  TAM_TimeDay.WorkDay Between '" & ConvertDate(DatePayOut1) & "' AND '" & ConvertDate(DatePayOut2) & "'   "


        da_Table.GetDataset(ds_Table, sqlStr, "CkAll", False)
        If ds_Table.Tables("CkAll").Rows.Count > 0 Then
            ' Any positive total forfeits the allowance; for example, a single late unit is
            ' enough.
            If Val(ds_Table.Tables("CkAll").Rows(0)("C") & "") > 0 Then
                _PeriodID.Special3 = 0
            Else
                ' ck ok
                _PeriodID.Special3 = Val(drEmp("Special2") & "")
            End If
            ' This uses the same C total as above, so Special3 and Special4 are always either both
            ' granted or both zero.
            If Val(ds_Table.Tables("CkAll").Rows(0)("C") & "") > 0 Then '' Late_TimeIn 
                _PeriodID.Special4 = 0

            Else
                _PeriodID.Special4 = Val(drEmp("Special3") & "")

            End If
        End If

    End Sub

    ''' <summary>
    ''' Sums overtime for the DateM(3)..DateM(4) or DateD(3)..DateD(4) period, split by day type N,
    ''' H and HD plus an all-days OTH5 total, and stores display strings in _PeriodID.Leave(1) to
    ''' Leave(8).
    ''' </summary>
    Sub SELVILIN_OTSTR()
        Dim DatePayOut1 As Date
        Dim DatePayOut2 As Date
        Dim OTHDM As Double
        Dim OTHD As Double
        Dim OTH As Double
        Dim OTN As Double
        Dim OTN_B As Double
        Dim OTH_B As Double
        Dim OTHD_B As Double
        Dim OTHDM_B As Double

        If drEmp("TypeProcessSalary") & "" = "M" Then
            DatePayOut1 = DateM(3)
            DatePayOut2 = DateM(4)
        Else
            DatePayOut1 = DateD(3)
            DatePayOut2 = DateD(4)
        End If

        OTHDM = 0
        OTH = 0
        OTHD = 0
        OTN = 0
        OTN_B = 0
        OTH_B = 0
        OTHD_B = 0
        OTHDM_B = 0


        ''' OT
        Try
            ds_Table.Tables("tmpOT").Clear()
        Catch
        End Try
        ' For each row OTB is Special1 + OTH6B minus tmp_8. OT adds the four OTH columns.
        sqlStr = "  SELECT   sum(OTH1+OTH2+OTH3+OTH4) as OT, sum((Special1 + OTH6B) - tmp_8 ) as OTB " & _
                "   FROM TAM_TimeDay Where  TAM_TimeDay.TypeOT='N' and " & _
                "TAM_TimeDay.PersonID=" & TmpPersonID & _
                "  and  TAM_TimeDay.WorkDay Between '" & ConvertDate(DatePayOut1) & "' AND '" & ConvertDate(DatePayOut2) & "'   "
        da_Table.GetDataset(ds_Table, sqlStr, "tmpOT", False)
        ' Rows(0) is read directly because the aggregate query always returns one row; NULL sums
        ' become 0 through Val.
        OTN = Val(ds_Table.Tables("tmpOT").Rows(0)("OT") & "")
        OTN_B = Val(ds_Table.Tables("tmpOT").Rows(0)("OTB") & "")
        ''''
        Try
            ds_Table.Tables("tmpOT").Clear()
        Catch
        End Try
        sqlStr = "  SELECT   sum(OTH1+OTH2+OTH3+OTH4) as OT, sum((Special1 + OTH6B)  - tmp_8  ) as OTB " & _
                "   FROM TAM_TimeDay Where  TAM_TimeDay.TypeOT='H' and " & _
                "TAM_TimeDay.PersonID=" & TmpPersonID & _
                "  and  TAM_TimeDay.WorkDay Between '" & ConvertDate(DatePayOut1) & "' AND '" & ConvertDate(DatePayOut2) & "'   "
        da_Table.GetDataset(ds_Table, sqlStr, "tmpOT", False)
        OTH = Val(ds_Table.Tables("tmpOT").Rows(0)("OT") & "")
        OTH_B = Val(ds_Table.Tables("tmpOT").Rows(0)("OTB") & "")
        ''''
        Try
            ds_Table.Tables("tmpOT").Clear()
        Catch
        End Try
        sqlStr = "  SELECT   sum(OTH1+OTH2+OTH3+OTH4) as OT, sum((Special1 + OTH6B) - tmp_8 ) as OTB " & _
                "   FROM TAM_TimeDay Where  TAM_TimeDay.TypeOT='HD' and " & _
                "TAM_TimeDay.PersonID=" & TmpPersonID & _
                "  and  TAM_TimeDay.WorkDay Between '" & ConvertDate(DatePayOut1) & "' AND '" & ConvertDate(DatePayOut2) & "'   "
        da_Table.GetDataset(ds_Table, sqlStr, "tmpOT", False)
        OTHD = Val(ds_Table.Tables("tmpOT").Rows(0)("OT") & "")
        OTHD_B = Val(ds_Table.Tables("tmpOT").Rows(0)("OTB") & "")
        ''''
        Try
            ds_Table.Tables("tmpOT").Clear()
        Catch
        End Try
        ' This query has no TypeOT filter, so it covers every day type, and its OTB is plain tmp_8
        ' rather than the adjusted value used above.
        sqlStr = "  SELECT   sum(OTH5) as OT, sum(tmp_8) as OTB " & _
                "   FROM TAM_TimeDay Where  " & _
                "TAM_TimeDay.PersonID=" & TmpPersonID & _
                "  and  TAM_TimeDay.WorkDay Between '" & ConvertDate(DatePayOut1) & "' AND '" & ConvertDate(DatePayOut2) & "'   "
        da_Table.GetDataset(ds_Table, sqlStr, "tmpOT", False)
        OTHDM = Val(ds_Table.Tables("tmpOT").Rows(0)("OT") & "")
        OTHDM_B = Val(ds_Table.Tables("tmpOT").Rows(0)("OTB") & "")



        ' The value is formatted as h:mm. For example, 135 gives "2:15". Slots 1 to 8 are reused
        ' for OT, overwriting any leave totals CalLeave_brilatia placed there. A zero or negative
        ' total leaves the slot unchanged.
        If OTN > 0 Then _PeriodID.Leave(1) = (OTN \ 60) & ":" & Format(OTN Mod 60, "00")

        ' The "#.000" pattern gives three decimals and drops a leading zero. For example, 2.25
        ' becomes "2.250" and 0.5 becomes ".500".
        If OTN_B > 0 Then _PeriodID.Leave(2) = Format(OTN_B, "#.000")

        If OTH > 0 Then _PeriodID.Leave(3) = (OTH \ 60) & ":" & Format(OTH Mod 60, "00")
        If OTH_B > 0 Then _PeriodID.Leave(4) = Format(OTH_B, "#.000")
        ''''
        If OTHD > 0 Then _PeriodID.Leave(5) = (OTHD \ 60) & ":" & Format(OTHD Mod 60, "00")
        If OTHD_B > 0 Then _PeriodID.Leave(6) = Format(OTHD_B, "#.000")
        ''''
        If OTHDM > 0 Then _PeriodID.Leave(7) = (OTHDM \ 60) & ":" & Format(OTHDM Mod 60, "00")
        If OTHDM_B > 0 Then _PeriodID.Leave(8) = Format(OTHDM_B, "#.000")

    End Sub

End Class
