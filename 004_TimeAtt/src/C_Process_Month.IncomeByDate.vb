' Sums the daily attendance rows in TAM_TimeDay for the current TmpPersonID over a date range and
' copies the totals into the shared _PeriodID record as food, wage, special, absence and leave
' figures. Each method rebuilds sqlStr, refills a named table in ds_Table through
' da_Table.GetDataset, and reads the single aggregate row, so all of them share sqlStr, ds_Table
' and _PeriodID. Which fields are reset and where each sum lands depends on LoginTime.TypeProcess,
' the employee row drEmp and its position. _CalOT_perMonth then cuts Special4 down from whatever
' an earlier loader stored there.
Option Compare Text

Imports System.Data.SqlClient

Partial Public Class C_Process_Month



    ''' <summary>
    ''' Resets FoodN and ShiftN, then refills them with the period's summed Day_Food and Day_Wages;
    ''' every other _PeriodID field keeps its previous value.
    ''' </summary>
    Public Sub processAllIncombyDateOTRay(ByVal Tdate1 As Date, ByVal Tdate2 As Date)


        _PeriodID.FoodN = 0
        _PeriodID.ShiftN = 0


        Try
            ' Tables("SumL") returns Nothing while ds_Table has no such table, so Clear throws and
            ' the empty Catch lets the query run anyway; otherwise clearing stops an earlier
            ' person's totals from sitting at Rows(0).
            ds_Table.Tables("SumL").Clear()
        Catch ex As Exception
        End Try


        ' The dates pass through ConvertDate into quoted literals and the person ID is
        ' concatenated as a bare number; Between includes both end dates.
        sqlStr = _
          "  SELECT  sum(TLeaveD) as LD , sum(TLeaveI) as LI , sum(Special1) as  s1, " & _
          "sum(Special2) as s2, sum(Special3) as s3, sum(Special4) as s4, " & _
          "sum(Day_Food) as DF, sum(Day_Wages) as DW  " & _
          "FROM TAM_TimeDay" & _
         " Where TAM_TimeDay.PersonID=" & TmpPersonID & _
         "    and  TAM_TimeDay.WorkDay Between '" & _
          ConvertDate(Tdate1) & "' AND '" & ConvertDate(Tdate2) & "'  "


        da_Table.GetDataset(ds_Table, sqlStr, "SumL", False)

        ' A SUM query without GROUP BY returns one row even when no day matches; its columns are
        ' then NULL, and Val(DBNull & "") yields 0, so the fields become 0 instead of failing.
        If ds_Table.Tables("SumL").Rows.Count > 0 Then

            Dim row As DataRow = ds_Table.Tables("SumL").Rows(0)

            _PeriodID.FoodN = Val(row("DF") & "")
            _PeriodID.ShiftN = Val(row("DW") & "")

        End If

    End Sub

    ''' <summary>
    ''' Nothing is zeroed first: FoodN is always overwritten, but the wage sum goes to either
    ''' Special1 or ShiftN, and the other field keeps its previous value.
    ''' </summary>
    Public Sub Cal_rendavel(ByVal Tdate1 As Date, ByVal Tdate2 As Date)

        Try
            ds_Table.Tables("SumL").Clear()
        Catch ex As Exception
        End Try


        sqlStr = _
                  "  SELECT  Sum(Day_Food) as Food , Sum(Day_Wages) as Wages    " & _
                  "FROM TAM_TimeDay" & _
                 " Where TAM_TimeDay.PersonID=" & TmpPersonID & _
                 "    and  TAM_TimeDay.WorkDay Between '" & _
                  ConvertDate(Tdate1) & "' AND '" & ConvertDate(Tdate2) & "'  "


        da_Table.GetDataset(ds_Table, sqlStr, "SumL", False)

        If ds_Table.Tables("SumL").Rows.Count > 0 Then
            Dim row As DataRow = ds_Table.Tables("SumL").Rows(0)

            _PeriodID.FoodN = Val(row("Food") & "")
            ' Option Compare Text makes this test case-insensitive, so "m" also routes the wage
            ' sum into Special1.
            If (drEmp("TypeProcessSalary") & "") = "M" Then
                _PeriodID.Special1 = Val(row("Wages") & "")
            Else
                _PeriodID.ShiftN = Val(row("Wages") & "")
            End If

            ' A position flagged StatusBonusSelrozo overrides the branch above: Special1 is zeroed
            ' and the wage sum goes to ShiftN whatever TypeProcessSalary says.
            Dim PNM_Position As New DataView(ds_Table.Tables("PNM_Position"))

            PNM_Position.Sort = "PositionID"
            PNM_Position.RowFilter = "PositionID = " & drEmp("PositionID") ' เพราะวา Find จะต้องใช้กับ DataRowCollection เท่านั้น 
            If PNM_Position.Count > 0 Then
                ' Any exception while reading or comparing the flag is swallowed, leaving the
                ' assignment made by the TypeProcessSalary branch.
                Try
                    If PNM_Position(0)("StatusBonusSelrozo") = True Then
                        _PeriodID.Special1 = 0
                        _PeriodID.ShiftN = Val(row("Wages") & "")
                    End If
                Catch ex As Exception
                End Try

            End If

        End If

    End Sub
    ''' <summary>
    ''' Overwrites Special2, ShiftN and FoodN with the period sums without zeroing anything first.
    ''' </summary>
    Public Sub Cal_ixdetec(ByVal Tdate1 As Date, ByVal Tdate2 As Date)

        Try
            ds_Table.Tables("SumL").Clear()
        Catch ex As Exception
        End Try


        sqlStr = _
          "  SELECT  Sum(Day_Food) as Food , Sum(Day_Wages) as Wages , sum(Special1) as s1, " & _
          "   sum(Special2) as s2, sum(Special3) as s3, sum(Special4) as s4  " & _
          "FROM TAM_TimeDay" & _
         " Where TAM_TimeDay.PersonID=" & TmpPersonID & _
         "    and  TAM_TimeDay.WorkDay Between '" & _
          ConvertDate(Tdate1) & "' AND '" & ConvertDate(Tdate2) & "'  "


        da_Table.GetDataset(ds_Table, sqlStr, "SumL", False)

        If ds_Table.Tables("SumL").Rows.Count > 0 Then
            Dim row As DataRow = ds_Table.Tables("SumL").Rows(0)

            ' The SQL alias is lowercase s2; a DataRow lookup by name falls back to a
            ' case-insensitive match, so "S2" finds it.
            _PeriodID.Special2 = Val(row("S2") & "")
            _PeriodID.ShiftN = Val(row("Wages") & "")
            _PeriodID.FoodN = Val(row("Food") & "")
        End If

    End Sub

    ''' <summary>
    ''' Special2 to Special4 are zeroed up front but Special1 is not; since the aggregate always
    ''' returns a row, all four are overwritten anyway.
    ''' </summary>
    Public Sub CalSP1_3(ByVal Tdate1 As Date, ByVal Tdate2 As Date)
        _PeriodID.Special2 = 0
        _PeriodID.Special3 = 0
        _PeriodID.Special4 = 0
        Try
            ds_Table.Tables("SumL").Clear()
        Catch ex As Exception
        End Try


        sqlStr = _
          "  SELECT  sum(Special1) as s1, " & _
          "   sum(Special2) as s2, sum(Special3) as s3, sum(Special4) as s4  " & _
          "FROM TAM_TimeDay" & _
         " Where TAM_TimeDay.PersonID=" & TmpPersonID & _
         "    and  TAM_TimeDay.WorkDay Between '" & _
          ConvertDate(Tdate1) & "' AND '" & ConvertDate(Tdate2) & "'  "


        da_Table.GetDataset(ds_Table, sqlStr, "SumL", False)

        If ds_Table.Tables("SumL").Rows.Count > 0 Then
            Dim row As DataRow = ds_Table.Tables("SumL").Rows(0)

            _PeriodID.Special1 = Val(row("S1") & "")
            _PeriodID.Special2 = Val(row("S2") & "")
            _PeriodID.Special3 = Val(row("S3") & "")
            _PeriodID.Special4 = Val(row("S4") & "")
        End If
    End Sub

    ''' <summary>
    ''' Resets and reloads food, wage and the specials from every row in the range, but never
    ''' touches the absence or leave fields.
    ''' </summary>
    Public Sub processAllIncombyDateOT_NotABSEN_Leave(ByVal Tdate1 As Date, ByVal Tdate2 As Date)

        _PeriodID.FoodN = 0
        _PeriodID.ShiftN = 0
        _PeriodID.Special1 = 0
        _PeriodID.Special2 = 0
        ' When TypeProcess is 256, Special3 is neither reset here nor reloaded below, so it keeps
        ' whatever an earlier step stored for this person.
        If LoginTime.TypeProcess = 256 Then
        Else
            _PeriodID.Special3 = 0
        End If


        _PeriodID.Special4 = 0
        Try
            ds_Table.Tables("SumL").Clear()
        Catch ex As Exception
        End Try


        sqlStr = _
          "  SELECT  sum(TLeaveD) as LD , sum(TLeaveI) as LI , sum(Special1) as  s1, " & _
          "sum(Special2) as s2, sum(Special3) as s3, sum(Special4) as s4, " & _
          "sum(Day_Food) as DF, sum(Day_Wages) as DW  " & _
          "FROM TAM_TimeDay" & _
         " Where TAM_TimeDay.PersonID=" & TmpPersonID & _
         "    and  TAM_TimeDay.WorkDay Between '" & _
          ConvertDate(Tdate1) & "' AND '" & ConvertDate(Tdate2) & "'  "


        da_Table.GetDataset(ds_Table, sqlStr, "SumL", False)

        If ds_Table.Tables("SumL").Rows.Count > 0 Then

            Dim row As DataRow = ds_Table.Tables("SumL").Rows(0)


            _PeriodID.FoodN = Val(row("DF") & "")
            _PeriodID.ShiftN = Val(row("DW") & "")

            _PeriodID.Special1 = Val(row("S1") & "")
            _PeriodID.Special2 = Val(row("S2") & "")
            If LoginTime.TypeProcess = 256 Then
            Else
                _PeriodID.Special3 = Val(row("S3") & "")
            End If
            _PeriodID.Special4 = Val(row("S4") & "")


        End If

    End Sub

    ''' <summary>
    ''' When TypeProcess is 53, the absence and leave fields are left untouched and only food, wage
    ''' and Special1 to Special4 are reset and reloaded.
    ''' </summary>
    Public Sub processAllIncombyDateOT(ByVal Tdate1 As Date, ByVal Tdate2 As Date)


        If LoginTime.TypeProcess <> 53 Then


            _PeriodID.AbsentD = 0
            _PeriodID.AbsentH = 0
            _PeriodID.AbsentM = 0
            Try
                ds_Table.Tables("WDay").Clear()
            Catch ex As Exception
            End Try


            ' Absence counts only rows with TypeOT='N', while the leave, food, wage and special
            ' sums below take every row in the range.
            sqlStr = _
              "  SELECT  sum(C_DayInc_D) as Inc, sum(C_DayAbs_D) as Abs  " & _
              "FROM TAM_TimeDay" & _
             " Where TAM_TimeDay.PersonID=" & TmpPersonID & _
             " and TAM_TimeDay.TypeOT='N' " & _
             " and  TAM_TimeDay.WorkDay Between '" & _
              ConvertDate(Tdate1) & "' AND '" & ConvertDate(Tdate2) & "' "


            da_Table.GetDataset(ds_Table, sqlStr, "WDay", False)

            If ds_Table.Tables("WDay").Rows.Count > 0 Then


                Dim row As DataRow = ds_Table.Tables("WDay").Rows(0)

                ' The arithmetic treats the sum as minutes: whole days of H_PD minutes, then hours
                ' and minutes of the remainder. Example: Abs 1100 with H_PD 480 gives 2 days,
                ' remainder 140, so 2 hours and 20 minutes. An H_PD of zero makes the integer
                ' division throw.
                _PeriodID.AbsentD = Val(row("Abs") & "") \ _PeriodID.H_PD
                _PeriodID.AbsentH = (Val(row("Abs") & "") Mod _PeriodID.H_PD) \ 60
                _PeriodID.AbsentM = Val(row("Abs") & "") Mod _PeriodID.H_PD Mod 60

            End If
        End If

        If LoginTime.TypeProcess <> 53 Then
            _PeriodID.LeaveDD = 0
            _PeriodID.LeaveDH = 0
            _PeriodID.LeaveDM = 0
            _PeriodID.LeaveID = 0
            _PeriodID.LeaveIH = 0
            _PeriodID.LeaveIM = 0
        End If


        _PeriodID.FoodN = 0
        _PeriodID.ShiftN = 0
        _PeriodID.Special1 = 0
        _PeriodID.Special2 = 0
        _PeriodID.Special3 = 0
        _PeriodID.Special4 = 0

        Try
            ds_Table.Tables("SumL").Clear()
        Catch ex As Exception
        End Try


        sqlStr = _
          "  SELECT  sum(TLeaveD) as LD , sum(TLeaveI) as LI , sum(Special1) as  s1, " & _
          "sum(Special2) as s2, sum(Special3) as s3, sum(Special4) as s4, " & _
          "sum(Day_Food) as DF, sum(Day_Wages) as DW  " & _
          "FROM TAM_TimeDay" & _
         " Where TAM_TimeDay.PersonID=" & TmpPersonID & _
         "    and  TAM_TimeDay.WorkDay Between '" & _
          ConvertDate(Tdate1) & "' AND '" & ConvertDate(Tdate2) & "'  "


        da_Table.GetDataset(ds_Table, sqlStr, "SumL", False)

        If ds_Table.Tables("SumL").Rows.Count > 0 Then

            Dim row As DataRow = ds_Table.Tables("SumL").Rows(0)

            If LoginTime.TypeProcess <> 53 Then

                ' Leave sums are split the same way as absence; Mod groups left to right, so the
                ' minutes line reads (LD Mod H_PD) Mod 60.
                _PeriodID.LeaveDD = Val(row("LD") & "") \ _PeriodID.H_PD
                _PeriodID.LeaveDH = (Val(row("LD") & "") Mod _PeriodID.H_PD) \ 60
                _PeriodID.LeaveDM = Val(row("LD") & "") Mod _PeriodID.H_PD Mod 60

                _PeriodID.LeaveID = Val(row("LI") & "") \ _PeriodID.H_PD
                _PeriodID.LeaveIH = (Val(row("LI") & "") Mod _PeriodID.H_PD) \ 60
                _PeriodID.LeaveIM = Val(row("LI") & "") Mod _PeriodID.H_PD Mod 60
            End If

            _PeriodID.FoodN = Val(row("DF") & "")
            _PeriodID.ShiftN = Val(row("DW") & "")

            _PeriodID.Special1 = Val(row("S1") & "")
            _PeriodID.Special2 = Val(row("S2") & "")
            _PeriodID.Special3 = Val(row("S3") & "")
            _PeriodID.Special4 = Val(row("S4") & "")

        End If

    End Sub


    ''' <summary>
    ''' Lowers Special4 for each day whose overtime falls short of HourOT_PerMonth hours. It starts
    ''' from the Special4 already in _PeriodID, so a loader such as processAllIncombyDateOT or
    ''' CalSP1_3 has to fill it for the same period first.
    ''' </summary>
    Public Sub _CalOT_perMonth(ByVal Tdate1 As Date, ByVal Tdate2 As Date)

        Try
            ds_Table.Tables("OTN").Rows.Clear()
        Catch ex As Exception
        End Try



        ' The target is in minutes and is compared directly with each day's OTH1 to OTH6 total;
        ' HourOT_PerMonth of 2 gives 120.
        Dim valSubOTperMinute As Integer = (Val(drEmp("HourOT_PerMonth") & "") * 60)


        ' The deduction per missing minute is fixed from Special4 before the loop, so later
        ' deductions do not shrink the rate. Example: Special4 2640 and a target of 120 give 2640
        ' / 22 / 120 = 1.
        Dim SumOTperminute As Double = _PeriodID.Special4 / 22 / valSubOTperMinute ' เบี้ยเลี้ยง

        ' Returns one row per day; days whose ShiftCode starts with '+' and rows whose TypeOT is
        ' not 'N' never reach the loop and cost nothing.
        sqlStr = _
           "  SELECT  (OTH1 + OTH2 + OTH3 + OTH4 + OTH5 + OTH6) as OT  " & _
           " FROM TAM_TimeDay" & _
         " Where   (TAM_TimeDay.ShiftCode NOT LIKE '+%') " & _
        "and TAM_TimeDay.TypeOT='N' and  TAM_TimeDay.PersonID=" & TmpPersonID & _
              "   and  TAM_TimeDay.WorkDay Between '" & _
                ConvertDate(Tdate1) & "' AND '" & _
                ConvertDate(Tdate2) & "'"


        da_Table.GetDataset(ds_Table, sqlStr, "OTN", False)


        For Each R As DataRow In ds_Table.Tables("OTN").Rows
            ' With a rate of 1, a day with 90 minutes of OT is 30 short, so Special4 drops by 30;
            ' a day at or above 120 costs nothing.
            If R("OT") < valSubOTperMinute Then

                _PeriodID.Special4 -= ((valSubOTperMinute - R("OT")) * SumOTperminute)

            End If
        Next

        ' Rounds the result through the CkDigi format string, and the returned string converts
        ' back into the numeric field implicitly.
        _PeriodID.Special4 = Format(_PeriodID.Special4, CkDigi)



    End Sub
End Class
