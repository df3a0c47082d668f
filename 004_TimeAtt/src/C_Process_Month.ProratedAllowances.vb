' Computes per-employee allowance amounts for a payroll period from time-attendance, resignation
' and configuration tables, and writes the results onto _PeriodID. Each method builds sqlStr,
' clears its named table in the shared ds_Table and refills it through da_Table.GetDataset, so
' drEmp, TmpPersonID, tmpPeriod and _PeriodID must already hold the current employee and period.
' Cal_bramenia prorates and docks the drEmp Special2 amount into Special3. Pay_ShutdownMicro posts
' summed shutdown pay through saveIncom. The Cal_Sp234 methods subtract attendance sums from
' period totals. The GarvoRia methods set, add to or cap Special2 and Special3.
Option Compare Text

Imports System.Data.SqlClient
Imports Utility.ModGlobal
Imports Utility.ModDefault
Imports Utility
Partial Public Class C_Process_Month


#Region "ตัวแปร"

#End Region
    ''' <summary>
    ''' Produces Special3 and its audit text (SummerLeave) from drEmp Special2 for the range Tdate1
    ''' to Tdate2: prorate by days worked, then deduct for absence and leave.
    ''' </summary>
    Public Sub Cal_bramenia(ByVal Tdate1 As Date, ByVal Tdate2 As Date)
        Dim d As Integer
        Dim Audit1 As String = ""
        Dim sFm As String = "#,##0"
        ' A zero or negative base returns at once, leaving _PeriodID unchanged.
        Dim tmpSalary2 As Decimal = Val(drEmp("Special2") & "")
        If tmpSalary2 <= 0 Then Exit Sub
        ' A start date inside the range counts days inclusively: starting on the 16th with Tdate2
        ' on the 30th gives d = 15.
        If drEmp("StartDate") >= Tdate1 And drEmp("StartDate") <= Tdate2 Then
            d = DateDiff(DateInterval.Day, drEmp("StartDate"), Tdate2.Date, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) + 1
            Audit1 = "เข้า ระหว่างงวด = " & d
        End If
        Try
            ' The table may not exist on the first call, so the Clear error is ignored and
            ' GetDataset then fills the table by name.
            ds_Table.Tables("Resign").Clear()
        Catch ex As Exception
        End Try
        sqlStr = " Select  *  FROM  PNT_Resign  Where  ResignStatus=0 and   PersonID=" & drEmp("PersonID") & " order by Resigndate Desc "
        da_Table.GetDataset(ds_Table, sqlStr, "Resign", False)
        If ds_Table.Tables("Resign").Rows.Count > 0 Then
            ' Only the newest resignation is checked, and its date must be before Tdate2. This d
            ' overwrites any start-date count and leaves out the resign day: Tdate1 on the 1st and
            ' a resignation on the 11th give d = 10.
            If ds_Table.Tables("Resign").Rows(0)("Resigndate") >= Tdate1.Date And ds_Table.Tables("Resign").Rows(0)("Resigndate") < Tdate2.Date Then
                d = DateDiff(DateInterval.Day, Tdate1.Date, ds_Table.Tables("Resign").Rows(0)("Resigndate"), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
                Audit1 &= "ออก ระหว่างงวด = " & d
            End If
        End If

        ' Proration is base / 30 * d, rounded to whole units by the "#,##0" format. A base of 3000
        ' with d = 15 gives 1500. When d is 0 the full base is kept.
        If d > 0 Then
            tmpSalary2 = Val(drEmp("Special2") & "") / 30 * d
            tmpSalary2 = Format(Val(tmpSalary2), sFm)
        End If
        Audit1 = Audit1 & " ค่าอาหาร  = " & tmpSalary2

        Dim Rs6 As DataRow
        Dim cutPercent As Double = 0
        Dim MoneyCuts As Double = 0
        Dim Absent As Double = 0
        Dim L2_V, L3_V, L5_V As Decimal
        Dim VLate_m As Decimal

        Try
            ds_Table.Tables("TAM_TimeDay").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "SELECT C_DayAbs_D as Absent   ,LeaveI2+LeaveD2  as L2   ,LeaveI3+LeaveD3 as L3 ,LeaveI5+LeaveD5 as L5   FROM TAM_TimeDay   Where  PersonID=" & drEmp("Personid") & " and    WorkDay between '" & ConvertDate(Tdate1.Date) & "' and '" & ConvertDate(Tdate2.Date) & "'"
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_TimeDay", False)

        ' Adds up absence and the three leave columns over every attendance row in the range.
        For Each Rs6 In ds_Table.Tables("TAM_TimeDay").Rows
            Absent = Absent + Val(Rs6("Absent") & "")
            L2_V = L2_V + Val(Rs6("L2") & "")
            L3_V = L3_V + Val(Rs6("L3") & "")
            L5_V = L5_V + Val(Rs6("L5") & "")

        Next
        ' Each leave total is rounded up to the next multiple of 480. For example, 500 becomes
        ' Ceiling(1.04) = 2, times 480, which is 960.
        If L2_V > 0 Then
            L2_V = CInt(Math.Ceiling(L2_V / 480))
            L2_V = L2_V * 480
        End If
        If L3_V > 0 Then
            L3_V = CInt(Math.Ceiling(L3_V / 480))
            L3_V = L3_V * 480
        End If
        If L5_V > 0 Then
            L5_V = CInt(Math.Ceiling(L5_V / 480))
            L5_V = L5_V * 480
        End If

        VLate_m = L2_V + L3_V + L5_V
        ' Deductions are applied and results written only if at least one attendance row exists.
        ' With no rows, Special3 and SummerLeave keep their earlier values.
        If ds_Table.Tables("TAM_TimeDay").Rows.Count > 0 Then


            MoneyCuts = 0
            'ขาดงาน
            If drEmp("TypeProcessSalary") = "M" Then
                ' The absence total is divided by HP_M or HP_D, depending on the pay type, and
                ' kept to two decimals.
                Absent = Format(Absent / Companysetup.HP_M, "#.00")
            Else
                Absent = Format(Absent / Companysetup.HP_D, "#.00")
            End If
            ' cutPercent is still 0 here, so an absence of 1 or more gives 50% and 2 or more gives
            ' 100%. An absence of 1.5 on 1500 deducts 750.
            If Absent >= 1 And cutPercent < 2 Then cutPercent = 50
            If Absent >= 2 Then cutPercent = 100
            If cutPercent > 0 Then
                MoneyCuts = Format(tmpSalary2 * (cutPercent / 100), sFm)
                Audit1 = Audit1 & " หักขาดงาน " & cutPercent & " % = " & Format(tmpSalary2 * (cutPercent / 100), sFm)
            End If

            'ลา
            If VLate_m > 0 Then
                ' Leave is charged per minute at amount / 30 / 8 / 60. For 1500 and 960 minutes
                ' this is 1500 / 14400 * 960 = 100.
                MoneyCuts = MoneyCuts + Format(((tmpSalary2 / 30) / 8 / 60) * VLate_m, sFm)
                Audit1 = Audit1 & " หักลา " & VLate_m & " นาที = " & Format(((tmpSalary2 / 30) / 8 / 60) * VLate_m, sFm)
            End If

            Audit1 = Audit1 & " รวมหัก  = " & MoneyCuts
            ' The net is kept between 0 and the original Special2 base before it is stored in
            ' Special3.
            tmpSalary2 = Format(tmpSalary2 - MoneyCuts, sFm)
            If tmpSalary2 < 0 Then tmpSalary2 = 0
            If CDbl(tmpSalary2) > Val(drEmp("Special2") & "") Then tmpSalary2 = Val(drEmp("Special2") & "")
            _PeriodID.Special3 = CDbl(tmpSalary2)
            _PeriodID.SummerLeave = Audit1
        End If
    End Sub

    ''' <summary>
    ''' Posts the employee's summed Pay_Shutdown as an income item, but only when the pay-data flag
    ''' for the current period is set.
    ''' </summary>
    Public Sub Pay_ShutdownMicro()
        Dim dateS As Date
        Dim dateE As Date
        Try
            ds_Table.Tables("PRT_DataPay").Clear()
        Catch ex As Exception

        End Try

        sqlStr = " SELECT PersonID "
        ' The column name comes from tmpPeriod: a value of 2 tests Period2 = 1. If no row matches,
        ' the method exits without posting.
        sqlStr = sqlStr & " FROM  PRT_DataPay    WHERE   Period" & Val(tmpPeriod) & " = 1 and  PersonID=" & TmpPersonID
        da_Table.GetDataset(ds_Table, sqlStr, "PRT_DataPay", False)
        If ds_Table.Tables("PRT_DataPay").Rows.Count <= 0 Then Exit Sub
        ' Monthly-paid staff use the DateM range and everyone else uses DateD.
        If drEmp("TypeProcessSalary") = "M" Then
            dateS = DateM(1)
            dateE = DateM(2)
        Else
            dateS = DateD(1)
            dateE = DateD(2)
        End If


        Try
            ds_Table.Tables("Pay_Shutdown").Clear()
        Catch ex As Exception

        End Try
        sqlStr = " SELECT   sum(TAM_TimeDay.Pay_Shutdown) as T1  FROM  TAM_TimeDay    WHERE  TAM_TimeDay.PersonID=" & TmpPersonID & "   and  TAM_TimeDay.WorkDay Between '" & ConvertDate(dateS) & "' AND '" & ConvertDate(dateE) & "' "
        da_Table.GetDataset(ds_Table, sqlStr, "Pay_Shutdown", False)
        ' SUM always returns one row. A null sum reads as 0 through Val, so nothing is posted.
        If Val(ds_Table.Tables("Pay_Shutdown").Rows(0)("T1") & "") > 0 Then
            Try
                ds_Table.Tables("Incom").Clear()
            Catch ex As Exception

            End Try
            sqlStr = " SELECT   PR_ConfigIncome.IncomeCode, PR_ConfigIncome.IncomeAuto   "
            ' Income config is looked up by code 'shutdown' for the login company. Its IncomeAuto
            ' value and the sum are passed to saveIncom.
            sqlStr = sqlStr & " FROM    PR_ConfigIncome    WHERE   PR_ConfigIncome.IncomeCode='shutdown' and (PR_ConfigIncome.IncomeShow = 1) AND (PR_ConfigIncome.IncomeCodeFix = '1') and Id_Company= " & LoginTime.ID_Company
            da_Table.GetDataset(ds_Table, sqlStr, "Incom", False)
            If ds_Table.Tables("Incom").Rows.Count > 0 Then
                saveIncom(ds_Table.Tables("Incom").Rows(0)("IncomeAuto"), Val(ds_Table.Tables("Pay_Shutdown").Rows(0)("T1") & ""))
            End If
        End If

    End Sub

    ''' <summary>
    ''' Subtracts sums of Special2 to Special4, Day_Food and Day_Wages, taken from days whose TypeOT
    ''' is not 'N', from the matching period totals. The subtracted amounts are kept in Tmp_Audit1
    ''' to Tmp_Audit5.
    ''' </summary>
    Public Sub Cal_Sp234บริษัท_wellania_จำกัด_379(ByVal Tdate1 As Date, ByVal Tdate2 As Date)
        _PeriodID.Tmp_Audit1 = 0
        _PeriodID.Tmp_Audit2 = 0
        _PeriodID.Tmp_Audit3 = 0
        Dim drS As DataRow
        Try
            ds_Table.Tables("SumL").Clear()
        Catch ex As Exception

        End Try
        sqlStr = "  SELECT   sum(Day_Wages) as W,sum(Day_Food) as F, Sum(Special2) as SP2 , Sum(Special3) as SP3  , Sum(Special4) as SP4     FROM TAM_TimeDay Where TAM_TimeDay.PersonID=" & TmpPersonID & "    and  TAM_TimeDay.WorkDay Between '" & ConvertDate(Tdate1) & "' AND '" & ConvertDate(Tdate2) & "' and  TAM_TimeDay.TypeOT <> 'N' "
        da_Table.GetDataset(ds_Table, sqlStr, "SumL", False)
        ' With an aggregate query, a row is always returned, and null sums subtract 0. A Special2
        ' of 1000 with SP2 of 300 leaves 700.
        If ds_Table.Tables("SumL").Rows.Count > 0 Then
            drS = ds_Table.Tables("SumL").Rows(0)
            _PeriodID.Tmp_Audit1 = Val(drS("SP2") & "")
            _PeriodID.Tmp_Audit2 = Val(drS("SP3") & "")
            _PeriodID.Tmp_Audit3 = Val(drS("SP4") & "")
            _PeriodID.Tmp_Audit4 = Val(drS("F") & "")
            _PeriodID.Tmp_Audit5 = Val(drS("W") & "")
            _PeriodID.Special2 = _PeriodID.Special2 - _PeriodID.Tmp_Audit1
            _PeriodID.Special3 = _PeriodID.Special3 - _PeriodID.Tmp_Audit2
            _PeriodID.Special4 = _PeriodID.Special4 - _PeriodID.Tmp_Audit3
            _PeriodID.FoodN = _PeriodID.FoodN - _PeriodID.Tmp_Audit4
            _PeriodID.ShiftN = _PeriodID.ShiftN - _PeriodID.Tmp_Audit5
        End If
    End Sub
    ''' <summary>
    ''' Same query and subtraction as the method above.
    ''' </summary>
    Public Sub Cal_Sp234บริษัท_valvizo_จำกัด_378(ByVal Tdate1 As Date, ByVal Tdate2 As Date)
        _PeriodID.Tmp_Audit1 = 0
        _PeriodID.Tmp_Audit2 = 0
        _PeriodID.Tmp_Audit3 = 0
        Dim drS As DataRow
        Try
            ds_Table.Tables("SumL").Clear()
        Catch ex As Exception

        End Try
        sqlStr = "  SELECT   sum(Day_Wages) as W,sum(Day_Food) as F, Sum(Special2) as SP2 , Sum(Special3) as SP3  , Sum(Special4) as SP4     FROM TAM_TimeDay Where TAM_TimeDay.PersonID=" & TmpPersonID & "    and  TAM_TimeDay.WorkDay Between '" & ConvertDate(Tdate1) & "' AND '" & ConvertDate(Tdate2) & "' and  TAM_TimeDay.TypeOT <> 'N' "
        da_Table.GetDataset(ds_Table, sqlStr, "SumL", False)
        If ds_Table.Tables("SumL").Rows.Count > 0 Then
            drS = ds_Table.Tables("SumL").Rows(0)
            _PeriodID.Tmp_Audit1 = Val(drS("SP2") & "")
            _PeriodID.Tmp_Audit2 = Val(drS("SP3") & "")
            _PeriodID.Tmp_Audit3 = Val(drS("SP4") & "")
            _PeriodID.Tmp_Audit4 = Val(drS("F") & "")
            _PeriodID.Tmp_Audit5 = Val(drS("W") & "")
            _PeriodID.Special2 = _PeriodID.Special2 - _PeriodID.Tmp_Audit1
            _PeriodID.Special3 = _PeriodID.Special3 - _PeriodID.Tmp_Audit2
            _PeriodID.Special4 = _PeriodID.Special4 - _PeriodID.Tmp_Audit3
            _PeriodID.FoodN = _PeriodID.FoodN - _PeriodID.Tmp_Audit4
            _PeriodID.ShiftN = _PeriodID.ShiftN - _PeriodID.Tmp_Audit5
        End If
    End Sub
    ''' <summary>
    ''' Same query and subtraction as the two methods above.
    ''' </summary>
    Public Sub Cal_Sp234pelritro_จำกัด_370(ByVal Tdate1 As Date, ByVal Tdate2 As Date)
        _PeriodID.Tmp_Audit1 = 0
        _PeriodID.Tmp_Audit2 = 0
        _PeriodID.Tmp_Audit3 = 0
        Dim drS As DataRow
        Try
            ds_Table.Tables("SumL").Clear()
        Catch ex As Exception

        End Try
        sqlStr = "  SELECT   sum(Day_Wages) as W,sum(Day_Food) as F, Sum(Special2) as SP2 , Sum(Special3) as SP3  , Sum(Special4) as SP4     FROM TAM_TimeDay Where TAM_TimeDay.PersonID=" & TmpPersonID & "    and  TAM_TimeDay.WorkDay Between '" & ConvertDate(Tdate1) & "' AND '" & ConvertDate(Tdate2) & "' and  TAM_TimeDay.TypeOT <> 'N' "
        da_Table.GetDataset(ds_Table, sqlStr, "SumL", False)
        If ds_Table.Tables("SumL").Rows.Count > 0 Then
            drS = ds_Table.Tables("SumL").Rows(0)
            _PeriodID.Tmp_Audit1 = Val(drS("SP2") & "")
            _PeriodID.Tmp_Audit2 = Val(drS("SP3") & "")
            _PeriodID.Tmp_Audit3 = Val(drS("SP4") & "")
            _PeriodID.Tmp_Audit4 = Val(drS("F") & "")
            _PeriodID.Tmp_Audit5 = Val(drS("W") & "")
            _PeriodID.Special2 = _PeriodID.Special2 - _PeriodID.Tmp_Audit1
            _PeriodID.Special3 = _PeriodID.Special3 - _PeriodID.Tmp_Audit2
            _PeriodID.Special4 = _PeriodID.Special4 - _PeriodID.Tmp_Audit3
            _PeriodID.FoodN = _PeriodID.FoodN - _PeriodID.Tmp_Audit4
            _PeriodID.ShiftN = _PeriodID.ShiftN - _PeriodID.Tmp_Audit5
        End If
    End Sub
    ''' <summary>
    ''' For StatusType "N" only, adds SP2 and SP3 from the first TAP_OT_Old_Period row matching the
    ''' person and the TSYear, TSMonth and TSPeriod.
    ''' </summary>
    Public Sub ckgarvoria_Old23()
        If _PeriodID.StatusType = "N" Then

            Try
                ds_Table.Tables("TAP_OT_Old_Period").Clear()
            Catch ex As Exception
            End Try
            sqlStr = "Select   TAP_OT_Old_Period.* From TAP_OT_Old_Period Where TAP_OT_Old_Period.PersonID=" & TmpPersonID & " and  Y_='" & _PeriodID.TSYear & "' and M_='" & _PeriodID.TSMonth & "' and  Period_='" & _PeriodID.TSPeriod & "'  "
            da_Table.GetDataset(ds_Table, sqlStr, "TAP_OT_Old_Period", False)
            If ds_Table.Tables("TAP_OT_Old_Period").Rows.Count > 0 Then
                _PeriodID.Special2 = _PeriodID.Special2 + Val(ds_Table.Tables("TAP_OT_Old_Period").Rows(0)("SP2") & "")
                _PeriodID.Special3 = _PeriodID.Special3 + Val(ds_Table.Tables("TAP_OT_Old_Period").Rows(0)("SP3") & "")
            End If
        End If
    End Sub
    ''' <summary>
    ''' For StatusType "N", caps a positive Special2 at Incom_3, found through the person's LevelID
    ''' and company. Without a config row the cap stays 0, so any positive Special2 becomes 0. Any
    ''' other status zeroes Special2.
    ''' </summary>
    Public Sub ckgarvoria_Max()
        Dim tmpMaxSp2 As Double
        If _PeriodID.StatusType = "N" Then

            tmpMaxSp2 = 0
            Try
                ds_Table.Tables("TAM_ConFigGarvoRia").Clear()
            Catch ex As Exception
            End Try
            sqlStr = "SELECT  TAM_ConFigGarvoRia.Incom_3 FROM      PNT_Person INNER JOIN    TAM_ConFigGarvoRia ON PNT_Person.LevelID = TAM_ConFigGarvoRia.LevelID AND PNT_Person.CompanyID = TAM_ConFigGarvoRia.ID_Company   Where PNT_Person.PersonID='" & TmpPersonID & "'  and PNT_Person.CompanyID=" & LoginTime.ID_Company & "   "
            da_Table.GetDataset(ds_Table, sqlStr, "TAM_ConFigGarvoRia", False)
            If ds_Table.Tables("TAM_ConFigGarvoRia").Rows.Count > 0 Then
                tmpMaxSp2 = Val(ds_Table.Tables("TAM_ConFigGarvoRia").Rows(0)("Incom_3") & "")
            End If
            If _PeriodID.Special2 > 0 Then
                If _PeriodID.Special2 > tmpMaxSp2 Then
                    _PeriodID.Special2 = tmpMaxSp2
                End If
            End If

        Else
            _PeriodID.Special2 = 0
        End If
    End Sub
    ''' <summary>
    ''' Replaces Special2 and Special3 with range sums over all attendance days, including TypeOT
    ''' 'N'. Because it assigns rather than adds, earlier values in these fields are lost.
    ''' </summary>
    Public Sub Cal_Sp23GarvoRia(ByVal Tdate1 As Date, ByVal Tdate2 As Date)
        Dim drS As DataRow
        Try
            ds_Table.Tables("SumL").Clear()
        Catch ex As Exception

        End Try
        sqlStr = "  SELECT  Sum(Special2) as SP2 , Sum(Special3) as SP3    FROM TAM_TimeDay Where TAM_TimeDay.PersonID=" & TmpPersonID & "    and  TAM_TimeDay.WorkDay Between '" & ConvertDate(Tdate1) & "' AND '" & ConvertDate(Tdate2) & "'  "
        da_Table.GetDataset(ds_Table, sqlStr, "SumL", False)
        If ds_Table.Tables("SumL").Rows.Count > 0 Then
            drS = ds_Table.Tables("SumL").Rows(0)
            _PeriodID.Special2 = Val(drS("SP2") & "")
            _PeriodID.Special3 = Val(drS("SP3") & "")
        End If
    End Sub

End Class
