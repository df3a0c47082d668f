''' <summary>
''' Computes a service-money payout for each person in one company and pay period, writes one
''' TMP_Service row per person, and records period totals in TAP_MainService. CalServiceHotel drives
''' the whole run. It loads the company's deduction rules and flags and either splits or assigns the
''' base amount. It then writes the header through Save_M and clears earlier rows through Del_Data.
''' For each person from the Sql_PersonID query it prorates for start or resignation, prices
''' absence, leave, late and early minutes and warning slips, and saves the result through
''' Save_Data2. After the loop it totals the deductions, may spread them over fully paid persons,
''' and stores the total through Update_. When Case_ is 2, progress and completion go to
''' TAM_ProcessLog via SQL_Connectionstr.
''' </summary>
Public Class C_ServeceHotel
    ''' <summary>
    ''' Compared with 2 through VB string-to-number conversion; only the value 2 turns on the
    ''' TAM_ProcessLog progress and completion writes.
    ''' </summary>
    Public Case_ As String = 0
    Public SQL_Connectionstr As String
    Public UserProcess As String
    ''' <summary>
    ''' Only elements 1 and 2 are read, as the first and last day of the span whose inclusive day
    ''' count feeds CountSum(0).
    ''' </summary>
    Public TP_() As Date = New Date(2) {}
    Public ds_Table As New DataSet
    ''' <summary>
    ''' Shared reader for every SELECT in this class; each query names its own table in ds_Table,
    ''' which is cleared first where it may already exist.
    ''' </summary>
    Dim da_Table As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Per-person totals from the time query: L(1) absence, L(2) leave, L(3) late minutes and L(4)
    ''' early-out minutes; all four are reset to zero for each person before the query is read.
    ''' </summary>
    Dim L(4) As Double
    Dim ckabs As Boolean
    Dim ckleave As Boolean
    Dim ckLate As Boolean
    Dim ckBeforce As Boolean
    Dim ckprorate As Boolean
    ''' <summary>
    ''' Loaded from the config row's DecServiceProrate column; when true, the working-day count and
    ''' the rate come from the period, Fix_Day, start and resign dates instead of the Salary column.
    ''' </summary>
    Dim DecServiceProrate As Boolean
    ''' <summary>
    ''' True splits Money_Service evenly across all persons in the TAM_SETService query; false gives
    ''' each person the full Money_Service.
    ''' </summary>
    Public Type_Money As Boolean
    Public Money_Service As Double
    Public Count_Day As Double
    ''' <summary>
    ''' A floor for the base amount, used only for persons with no positive Money_Service of their
    ''' own and only when it exceeds the shared amount; zero disables it.
    ''' </summary>
    Public LowBath As Double
    Public Y_Service As Integer
    Public M_Service As Integer
    Public IDCompany As Double
    Public CalendarCombo1 As Date
    Public CalendarCombo2 As Date
    ''' <summary>
    ''' Sum of DedecPer1 over the period's rows not paid in full; computed after the person loop and
    ''' written by Update_.
    ''' </summary>
    Dim TotalDec As Double
    ''' <summary>
    ''' A complete SELECT run as given, whose rows become TAM_SETService; each row must supply
    ''' PersonID, Money_Service, StartDate, Salary and TypeProcessSalary.
    ''' </summary>
    Public Sql_PersonID As String
    ''' <summary>
    ''' A rerun replaces the company's TMP_Service rows because Del_Data runs before any new row is
    ''' saved, while Save_M inserts a fresh TAP_MainService row each time.
    ''' </summary>
    Public Sub CalServiceHotel()
        Dim SumSickMeet As Integer
        Dim H As String
        Dim BHConfig() As String
        Dim BHConfig1() As String
        Dim BHConfig2() As String
        Dim BHConfig3() As String
        Dim I As Integer
        ' CountSum(0) is person-days for the TP_ span, CountSum(1) counts persons handled so far
        ' and CountSum(2) is the person total used as the progress denominator.
        Dim CountSum As Long() = New Long(2) {}
        CountSum(0) = 0
        CountSum(1) = 0
        CountSum(2) = 0
        ' SumField(0) holds a person's base after proration, SumField(1) the total deduction, and
        ' SumField(2) the even share shown in parentheses in DedecPer2.
        Dim SumField() As String = New String(3) {}
        Dim SumDecLate As Double
        Dim Sumckabs, SumcktimeAbsLeave, SumcktimeBeforceDay As Double
        Dim SumcktimeLateDay As Double
        Dim L_Condition(20) As Boolean
        Dim L_Day(20) As Double
        ' Five late tiers indexed 1 to 5: DecLate is the tier start in minutes, DecLateE the tier
        ' end and DecD the percentage taken off the base.
        Dim DecLate(5) As Integer
        Dim DecLateE(5) As Integer
        Dim DecD(5) As Integer
        Dim CountDayWork As Integer
        Dim CountL As Double
        Dim MoneyServiceALL As Double
        Dim DecLast As Double
        Dim DedecMoneySalary As Double
        Dim ABSL, LeaveValue As Double
        Dim SumNoteLate As Double
        Dim MSalary As Double
        Dim sumNote As String
        Dim H_Where As String
        Dim DayStart As Integer
        Dim DayResign As Integer
        Dim LateOver As Integer
        DecServiceProrate = False
        Even_Log("TAP_Config_servicLeave", 0)
        Try
            ' On the first run the table does not exist yet, so Tables(...) returns Nothing and
            ' the resulting exception is swallowed; on later runs clearing keeps the previous
            ' company's rule row out of Rows(0).
            ds_Table.Tables("TAP_Config_servicLeave").Clear()
        Catch ex As Exception

        End Try
        sqlStr = "Select * from TAP_Config_servicLeave Where id_Company=" & IDCompany
        da_Table.GetDataset(ds_Table, sqlStr, "TAP_Config_servicLeave", False)
        ' Only the first config row is read; with no row the arrays stay zero and the method later
        ' exits at the Rows.Count check before anything is written.
        If ds_Table.Tables("TAP_Config_servicLeave").Rows.Count > 0 Then
            For I = 1 To 20
                L_Condition(I) = ds_Table.Tables("TAP_Config_servicLeave").Rows(0).Item("L" & I)
                ' Val over the cell plus an empty string turns DBNull or blank into 0, so a
                ' missing allowance means any enabled leave of that type counts in full.
                L_Day(I) = Val(ds_Table.Tables("TAP_Config_servicLeave").Rows(0).Item("DayL" & I) & "")
            Next
        End If
        If ds_Table.Tables("TAP_Config_servicLeave").Rows.Count > 0 Then
            For I = 1 To 5
                DecLate(I) = Val(ds_Table.Tables("TAP_Config_servicLeave").Rows(0).Item("Late" & I & "S") & "")
                DecLateE(I) = Val(ds_Table.Tables("TAP_Config_servicLeave").Rows(0).Item("Late" & I & "E") & "")
                DecD(I) = Val(ds_Table.Tables("TAP_Config_servicLeave").Rows(0).Item("Late" & I & "D") & "")
            Next
        End If
        Try
            ' Inside Try because Rows(0) throws when the config table is empty, and a null or
            ' missing column cannot convert; either case falls back to false.
            DecServiceProrate = ds_Table.Tables("TAP_Config_servicLeave").Rows(0).Item("DecServiceProrate")
        Catch ex As Exception
            DecServiceProrate = False
        End Try

        Even_Log("TAM_SETService", 0)
        Try
            ds_Table.Tables("TAM_SETService").Clear()
            Reset()
        Catch ex As Exception

        End Try
        ' Sql_PersonID is executed as is; this table's row count decides the even split, the
        ' header PersonCount and the progress denominator.
        da_Table.GetDataset(ds_Table, Sql_PersonID, "TAM_SETService", False)
        If Type_Money Then
            CountL = 0
            ' Example: Money_Service 10000 over 4 rows gives 2500.00; with no rows
            ' DedecMoneySalary keeps its prior value of 0.
            If ds_Table.Tables("TAM_SETService").Rows.Count > 0 Then DedecMoneySalary = Format(Val(Money_Service) / ds_Table.Tables("TAM_SETService").Rows.Count, "##.00")
        Else

            DedecMoneySalary = Val(Money_Service)
        End If
        ' Kept as text so each person's DedecPer2 note can show the shared amount next to their
        ' own base.
        SumField(2) = DedecMoneySalary & ""
        Even_Log("TAM_service", 0)
        Try
            ' Guarded by IsNothing here, so only a failing Clear or Reset reaches the Catch.
            If Not IsNothing(ds_Table.Tables("TAM_Service")) Then
                ds_Table.Tables("TAM_Service").Clear()
                Reset()
            End If
        Catch ex As Exception

        End Try
        sqlStr = "SELECT  *  FROM  TAM_service  Where   ID_Company=" & Val(IDCompany)
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_Service", False)
        ckabs = False
        ckleave = False
        ckLate = False
        ckBeforce = False
        ckprorate = False
        ' The five flags default to false and keep whatever was read before any exception in this
        ' block.
        Try
            If ds_Table.Tables("TAM_Service").Rows.Count > 0 Then
                ckabs = ds_Table.Tables("TAM_Service").Rows(0).Item("Absen")
                ckBeforce = ds_Table.Tables("TAM_Service").Rows(0).Item("Beforce")
                ckLate = ds_Table.Tables("TAM_Service").Rows(0).Item("Late")
                ckleave = ds_Table.Tables("TAM_Service").Rows(0).Item("Leave")
                ckprorate = ds_Table.Tables("TAM_Service").Rows(0).Item("ProRate")
            End If
        Catch ex As Exception

        End Try
        ' With no config row the method stops here, before Save_M, Del_Data or Update_, so earlier
        ' TMP_Service results remain untouched.
        If ds_Table.Tables("TAP_Config_servicLeave").Rows.Count = 0 Then Exit Sub
        Even_Log("Save_M - เก็บการหาร เท่ากัน", 0)
        ' The header records the person count and the per-person amount before any proration or
        ' deduction.
        Save_M(ds_Table.Tables("TAM_SETService").Rows.Count, DedecMoneySalary)

        ' Each person restarts from this value, since DedecMoneySalary is overwritten inside the
        ' loop.
        MoneyServiceALL = DedecMoneySalary
        Even_Log("Del_Data", 0)
        Del_Data()
        ' H is a comma list of BehaveTypeID values placed straight into an IN clause; a blank H
        ' skips warning-slip pricing entirely.
        H = ds_Table.Tables("TAP_Config_servicLeave").Rows(0).Item("BHConfig") & ""
        ' Each band is "from,to,percent"; padding with ",,," keeps indexes 0 to 2 present, e.g. an
        ' empty cell splits into four blanks that Val turns into 0, while "1,3,5" becomes 1, 3, 5
        ' plus trailing zeros.
        BHConfig = Split(ds_Table.Tables("TAP_Config_servicLeave").Rows(0).Item("BHConfig1") & ",,,", ",")
        BHConfig1 = Split(ds_Table.Tables("TAP_Config_servicLeave").Rows(0).Item("BHConfig2") & ",,,", ",")
        BHConfig2 = Split(ds_Table.Tables("TAP_Config_servicLeave").Rows(0).Item("BHConfig3") & ",,,", ",")
        BHConfig3 = Split(ds_Table.Tables("TAP_Config_servicLeave").Rows(0).Item("BHConfig4") & ",,,", ",")
        ' The numbers are stored back as strings, so later comparisons with the integer slip count
        ' rely on VB conversion.
        For I = 0 To BHConfig.Length - 1
            BHConfig(I) = Val(BHConfig(I) & "")
        Next
        For I = 0 To BHConfig1.Length - 1
            BHConfig1(I) = Val(BHConfig1(I) & "")
        Next
        For I = 0 To BHConfig2.Length - 1
            BHConfig2(I) = Val(BHConfig2(I) & "")
        Next
        For I = 0 To BHConfig3.Length - 1
            BHConfig3(I) = Val(BHConfig3(I) & "")
        Next
        ' Example: a TP_ span from the 1st to the 31st with 10 persons gives 31 × 10 = 310.
        CountSum(0) = (DateDiff(DateInterval.Day, TP_(1), TP_(2)) + 1) * ds_Table.Tables("TAM_SETService").Rows.Count
        CountSum(2) = ds_Table.Tables("TAM_SETService").Rows.Count

        For Each RowServiceTemp As System.Data.DataRow In ds_Table.Tables("TAM_SETService").Rows
            CountSum(1) = CountSum(1) + 1
            SumField(3) = 0
            SumField(1) = 0
            SumField(0) = 0
            Dim ckprice As Integer
            ' Reset per person so a raise, proration or forfeit for one person never carries to
            ' the next.
            DedecMoneySalary = MoneyServiceALL
            SumDecLate = 0
            sumNote = ""
            ckprice = 0
            SumNoteLate = 0
            CountDayWork = M_Declared.LoginTime.D_PM
            ' A person's own positive Money_Service only raises the shared base, never lowers it;
            ' e.g. shared 2500 with a personal 3000 gives 3000, while a personal 2000 keeps 2500.
            If Val(RowServiceTemp.Item("Money_Service") & " ") > 0 Then
                If DedecMoneySalary < Val(RowServiceTemp("Money_Service") & " ") Then
                    DedecMoneySalary = Val(RowServiceTemp("Money_Service") & " ")
                End If
            Else
                If Not (Val(LowBath & "") = 0) Then
                    If Val(LowBath & "") > MoneyServiceALL Then
                        DedecMoneySalary = Val(LowBath & "")
                    End If
                End If
            End If
            DecLast = 0
            DayStart = 0
            If ckprorate Then
                ' AndAlso stops the late-bound .date call on an empty StartDate; a start after the
                ' period end saves a zero row and moves to the next person.
                If Trim(RowServiceTemp.Item("StartDate") & "") <> "" AndAlso RowServiceTemp.Item("StartDate").date > CalendarCombo2.Date Then
                    Save_Data2(RowServiceTemp.Item("PersonID"), 0, "0", "0", "0", "0", "", "", "", "", 0)
                    Continue For
                Else
                    If Trim(RowServiceTemp.Item("StartDate") & "") <> "" Then
                        ' Example: period 1st to 30th with a start on the 21st gives DayStart = 9
                        ' + 1 = 10, so a base of 3000 becomes 3000 / 30 × 10 = 1000, with DecLast
                        ' 2000 when the shared amount was 3000.
                        If RowServiceTemp.Item("StartDate").date > CalendarCombo1.Date And RowServiceTemp.Item("StartDate").date <= CalendarCombo2.Date Then
                            DayStart = DateDiff(DateInterval.Day, RowServiceTemp.Item("StartDate").date, CalendarCombo2.Date) + 1
                            DedecMoneySalary = DedecMoneySalary / (DateDiff(DateInterval.Day, CalendarCombo1.Date, CalendarCombo2.Date) + 1) * DayStart
                            DecLast = MoneyServiceALL - DedecMoneySalary
                            sumNote += "เริ่มงานในรอบ " & Format(RowServiceTemp.Item("StartDate"), "dd/MM/yy") & " = " & DayStart & " วัน"
                        End If
                    End If
                    Try
                        ds_Table.Tables("Resign").Clear()
                        Reset()
                    Catch ex As Exception

                    End Try
                    ' A PNT_Resign row with ResignStatus 0 and a date inside the period triggers a
                    ' second proration; Rows(0) is used if several match.
                    sqlStr = " Select  Resigndate " _
                                       & " FROM  PNT_Resign " _
                                       & " Where  ResignStatus=0 and   PersonID=" & RowServiceTemp.Item("PersonID") & "" _
                                       & " and  ( Resigndate >= '" & ConvertDate(CalendarCombo1.Date) & "'" _
                                       & "     and Resigndate <= '" & ConvertDate(CalendarCombo2.Date) & "'" _
                                       & "   )  "
                    da_Table.GetDataset(ds_Table, sqlStr, "Resign", False)
                    If ds_Table.Tables("Resign").Rows.Count > 0 Then
                        ' Continuing the example, a resignation on the 25th gives DayResign = 4
                        ' (no +1 here) and 1000 / 10 × 4 = 400; without a start in the period the
                        ' ratio is taken over the whole period length.
                        If DayStart > 0 Then
                            DayResign = DateDiff(DateInterval.Day, RowServiceTemp.Item("StartDate").date, ds_Table.Tables("Resign").Rows(0).Item("Resigndate"))
                            DedecMoneySalary = DedecMoneySalary / DayStart * DayResign
                        Else
                            DayResign = DateDiff(DateInterval.Day, CalendarCombo1.Date, ds_Table.Tables("Resign").Rows(0).Item("Resigndate"))
                            DedecMoneySalary = DedecMoneySalary / (DateDiff(DateInterval.Day, CalendarCombo1.Date, CalendarCombo2.Date) + 1) * DayResign
                        End If
                        DecLast = MoneyServiceALL - DedecMoneySalary
                        sumNote += "ออกงานในรอบ " & Format(ds_Table.Tables("Resign").Rows(0).Item("Resigndate"), "dd/MM/yy") & " = " & DayResign & " วัน"
                    End If
                End If
                DecLast = Format(DecLast, CkDigi)

            End If

            ' The base is rounded through the CkDigi format before any deduction is priced from
            ' it.
            DedecMoneySalary = Format(DedecMoneySalary, CkDigi)
            ' Builds twenty summed leave columns L1..L20, each adding its LeaveI and LeaveD
            ' fields, so the loop below can read them by "L" & I.
            sqlStr = " , sum(LeaveI1+LeaveD1) as L1 "
            sqlStr &= ", sum(LeaveI2+LeaveD2) as L2 "
            sqlStr &= ", sum(LeaveI3+LeaveD3) as L3 "
            sqlStr &= ", sum(LeaveI4+LeaveD4) as L4 "
            sqlStr &= ", sum(LeaveI5+LeaveD5) as L5 "
            sqlStr &= ", sum(LeaveI6+LeaveD6) as L6 "
            sqlStr &= ", sum(LeaveI7+LeaveD7) as L7 "
            sqlStr &= ", sum(LeaveI8+LeaveD8) as L8 "
            sqlStr &= ", sum(LeaveI9+LeaveD9) as L9 "
            sqlStr &= ", sum(LeaveI10+LeaveD10) as L10 "
            sqlStr &= ", sum(LeaveI11+LeaveD11) as L11 "
            sqlStr &= ", sum(LeaveI12+LeaveD12) as L12 "
            sqlStr &= ", sum(LeaveI13+LeaveD13) as L13 "
            sqlStr &= ", sum(LeaveI14+LeaveD14) as L14 "
            sqlStr &= ", sum(LeaveI15+LeaveD15) as L15 "
            sqlStr &= ", sum(LeaveI16+LeaveD16) as L16 "
            sqlStr &= ", sum(LeaveI17+LeaveD17) as L17 "
            sqlStr &= ", sum(LeaveI18+LeaveD18) as L18 "
            sqlStr &= ", sum(LeaveI19+LeaveD19) as L19 "
            sqlStr &= ", sum(LeaveI20+LeaveD20) as L20 "
            Try
                ds_Table.Tables("T").Clear()
                Reset()
            Catch ex As Exception

            End Try

            ' Restricts the time rows to this person and to WorkDay values inside the pay period;
            ' BETWEEN makes both CalendarCombo bounds inclusive.
            H_Where = "  Where   PNT_Person.PersonID =" & RowServiceTemp("PersonID") _
                        & " " _
                        & " and   TAM_TimeDay.WorkDay Between '" & ConvertDate(CalendarCombo1) & "' AND '" & ConvertDate(CalendarCombo2) & "' "

            ' Puts PersonID before the leave columns and appends the late-cut, early-cut, absence
            ' and TLeaveD sums; grouping by person yields at most one row, which is read as
            ' Rows(0).
            sqlStr = "Select PNT_Person.PersonID " _
            & sqlStr _
            & ", sum(Late_TimeIn_Cut) as CL" _
            & ",sum(Beforce_TimeOut_Cut) as CB " _
            & " , SUM(TAM_TimeDay.C_DayAbs_D) as Abs" _
            & " ,SUM(TAM_TimeDay.TLeaveD) as LD " _
            & M_Declared.LoginTime.sqlForm & "  INNER JOIN TAM_SETService ON PNT_Person.PersonID = TAM_SETService.PersonID  " _
            & " INNER Join TAM_TimeDay ON  PNT_Person.PersonID =  TAM_TimeDay.PersonID " _
            & H_Where _
            & "  group by PNT_Person.PersonID,PNT_Person.TypeProcessSalary "
            da_Table.GetDataset(ds_Table, sqlStr, "T", False)
            ABSL = 0
            LeaveValue = 0
            CountL = 0
            L(1) = 0
            L(2) = 0
            L(3) = 0
            L(4) = 0
            ' With no time rows every total stays zero, so the person keeps the full base apart
            ' from warning-slip percentages.
            If ds_Table.Tables("T").Rows.Count > 0 Then
                L(1) = Val(ds_Table.Tables("T").Rows(0).Item("Abs") & "")
                L(2) = Val(ds_Table.Tables("T").Rows(0).Item("LD") & "")
                L(3) = Val(ds_Table.Tables("T").Rows(0).Item("CL") & "")
                L(4) = Val(ds_Table.Tables("T").Rows(0).Item("CB") & "")
                ABSL = Val(ds_Table.Tables("T").Rows(0).Item("Abs") & "")
                ' Absence units are divided by HP_M for type "M" rows and by HP_D otherwise, then
                ' rounded to two decimals.
                If RowServiceTemp.Item("TypeProcessSalary") = "M" Then
                    If ABSL > 0 Then ABSL = ABSL / M_Declared.LoginTime.HP_M
                Else
                    If ABSL > 0 Then ABSL = ABSL / M_Declared.LoginTime.HP_D
                End If

                ABSL = Val(Format(ABSL, "0.00") & "")
                ' Only leave types enabled in L_Condition count, and each adds only what exceeds
                ' its allowance. Example: 24 units over a divisor of 8 with allowance 2 adds 3 − 2
                ' = 1 to CountL; exactly meeting the allowance adds 0.
                For I = 1 To 20
                    If L_Condition(I) Then
                        LeaveValue = Val(ds_Table.Tables("T").Rows(0).Item("L" & I) & "")
                        If LeaveValue > 0 Then
                            If RowServiceTemp.Item("TypeProcessSalary") = "M" Then
                                If (LeaveValue / M_Declared.LoginTime.HP_M) >= L_Day(I) Then
                                    CountL += (LeaveValue / M_Declared.LoginTime.HP_M) - L_Day(I)
                                End If
                            Else
                                If (LeaveValue / M_Declared.LoginTime.HP_D) >= L_Day(I) Then
                                    CountL += (LeaveValue / M_Declared.LoginTime.HP_D) - L_Day(I)
                                End If
                            End If
                        End If
                    End If
                Next
            End If

            Dim STLate As String
            If L(3) > 0 Then
                ' Integer division and Mod give hh:mm display text, e.g. 125 minutes shows as
                ' "02:05".
                STLate = Format(L(3) \ 60, "00") & ":" & Format(L(3) Mod (60), "00")
            Else
                STLate = ""
            End If
            Dim STBeforce As String
            If L(4) > 0 Then
                STBeforce = Format(L(4) \ 60, "00") & ":" & Format(L(4) Mod (60), "00")
            Else
                STBeforce = ""
            End If
            ' Tiers are tested in order and each match overwrites SumDecLate, so where ranges
            ' overlap the last matching tier wins. Example: tier 1 at 1–30 for 5% and tier 2 at
            ' 31–60 for 10% give 10% for 45 late minutes. A tier start of 0 disables that tier.
            If DecLate(1) > 0 And (L(3) >= DecLate(1) And L(3) <= DecLateE(1)) Then
                SumDecLate = DecD(1)
                sumNote += ",สาย[" & L(3) & "][" & DecD(1) & "%]"
            End If
            If DecLate(2) > 0 And (L(3) >= DecLate(2) And L(3) <= DecLateE(2)) Then
                SumDecLate = DecD(2)
                sumNote += ",สาย[" & L(3) & "][" & DecD(2) & "%]"
            End If
            If DecLate(3) > 0 And (L(3) >= DecLate(3) And L(3) <= DecLateE(3)) Then
                SumDecLate = DecD(3)
                sumNote += ",สาย[" & L(3) & "][" & DecD(3) & "%]"
            End If
            If DecLate(4) > 0 And (L(3) >= DecLate(4) And L(3) <= DecLateE(4)) Then
                SumDecLate = DecD(4)
                sumNote += ",สาย[" & L(3) & "][" & DecD(4) & "%]"
            End If
            ' Tier 5 has no end bound, so any total at or above its start applies.
            If DecLate(5) > 0 And L(3) >= DecLate(5) Then
                SumDecLate = DecD(5)
                sumNote += ",สาย[" & L(3) & "][" & DecD(5) & "%]"
            End If
            ' Warning slips are counted as this person's PNT_Behave rows of the listed types
            ' within the period.
            If H <> "" Then
                SumSickMeet = 0
                Try
                    ds_Table.Tables("CHoliday").Clear()
                    Reset()
                Catch ex As Exception

                End Try
                sqlStr = "" _
                    & "  SELECT PersonID, BehaveDate, BehaveTypeID " _
                    & " FROM  PNT_Behave " _
                    & "    WHERE  ( BehaveTypeID in(" & H & ")  )  and  BehaveDate  BETWEEN  '" & ConvertDate(CalendarCombo1) & "' AND '" & ConvertDate(CalendarCombo2) & "'" _
                    & "  AND  PersonID = " & RowServiceTemp.Item("PersonID")
                da_Table.GetDataset(ds_Table, sqlStr, "CHoliday", False)
                SumSickMeet = ds_Table.Tables("CHoliday").Rows.Count

                ' Unlike late tiers, matching bands add to SumDecLate, so they stack on any late
                ' tier and on each other. Example: a late tier of 10% plus a 1–3 band of 5% with 2
                ' slips gives 15%.
                If SumSickMeet >= BHConfig(0) And SumSickMeet <= BHConfig(1) Then
                    SumDecLate += Val(BHConfig(2) & "")
                    sumNote += ",ใบเตือน[" & SumSickMeet & "][" & Val(BHConfig(2) & "") & "%]"
                End If

                If SumSickMeet >= BHConfig1(0) And SumSickMeet <= BHConfig1(1) Then
                    SumDecLate += Val(BHConfig1(2) & "")
                    sumNote += ",ใบเตือน[" & SumSickMeet & "][" & Val(BHConfig1(2) & "") & "%]"
                End If
                If SumSickMeet >= BHConfig2(0) And SumSickMeet <= BHConfig2(1) Then
                    SumDecLate += Val(BHConfig2(2) & "")

                    sumNote += ",ใบเตือน[" & SumSickMeet & "][" & Val(BHConfig2(2) & "") & "%]"
                End If
                If SumSickMeet >= BHConfig3(0) And SumSickMeet <= BHConfig3(1) Then
                    SumDecLate += Val(BHConfig3(2) & "")

                    sumNote += ",ใบเตือน[" & SumSickMeet & "][" & Val(BHConfig3(2) & "") & "%]"
                End If
            End If
            ' Reset per person so amounts from the previous person do not leak into this total.
            Sumckabs = 0
            SumcktimeAbsLeave = 0
            SumcktimeLateDay = 0
            SumcktimeBeforceDay = 0
            MSalary = 0

            ' Without DecServiceProrate, the Salary column is the rate and CountDayWork keeps its
            ' default from D_PM.
            MSalary = Val(RowServiceTemp.Item("Salary") & "")
            If DecServiceProrate Then
                ' Day-count precedence: the inclusive period length, replaced by Fix_Day when
                ' positive, then by days from a start inside the period, then by days up to a
                ' resign date.
                CountDayWork = DateDiff(DateInterval.Day, CalendarCombo1.Date, CalendarCombo2.Date) + 1
                Try
                    If Val(ds_Table.Tables("TAP_Config_servicLeave").Rows(0).Item("Fix_Day") & "") > 0 Then
                        CountDayWork = Val(ds_Table.Tables("TAP_Config_servicLeave").Rows(0).Item("Fix_Day") & "")
                    End If
                Catch ex As Exception

                End Try

                If Trim(RowServiceTemp.Item("StartDate") & "") <> "" AndAlso (RowServiceTemp.Item("StartDate").date > CalendarCombo1.Date And RowServiceTemp.Item("StartDate").date <= CalendarCombo2.Date) Then
                    CountDayWork = DateDiff(DateInterval.Day, RowServiceTemp.Item("StartDate").date, CalendarCombo2.Date) + 1
                End If
                Try
                    ds_Table.Tables("Resign").Clear()
                    Reset()
                Catch ex As Exception

                End Try
                sqlStr = " Select  Resigndate " _
                                   & " FROM  PNT_Resign " _
                                   & " Where  ResignStatus=0 and   PersonID=" & RowServiceTemp.Item("PersonID") & "" _
                                   & " and  ( Resigndate >= '" & ConvertDate(CalendarCombo1.Date) & "'" _
                                   & "     and Resigndate <= '" & ConvertDate(CalendarCombo2.Date) & "'" _
                                   & "   )  "
                da_Table.GetDataset(ds_Table, sqlStr, "Resign", False)
                ' Resign days use DateDiff without +1, e.g. a period starting on the 1st and a
                ' resignation on the 20th gives 19.
                If ds_Table.Tables("Resign").Rows.Count > 0 Then
                    If Trim(RowServiceTemp.Item("StartDate") & "") <> "" AndAlso (RowServiceTemp.Item("StartDate").date > CalendarCombo1.Date And RowServiceTemp.Item("StartDate").date <= CalendarCombo2.Date) Then
                        CountDayWork = DateDiff(DateInterval.Day, RowServiceTemp.Item("StartDate").date, ds_Table.Tables("Resign").Rows(0).Item("Resigndate"))
                    Else
                        CountDayWork = DateDiff(DateInterval.Day, CalendarCombo1.Date, ds_Table.Tables("Resign").Rows(0).Item("Resigndate"))
                    End If
                End If
                ' Type "M" rows keep the whole prorated base as MSalary and divide by CountDayWork
                ' in the formulas below; other rows get a per-day rate here.
                If RowServiceTemp.Item("TypeProcessSalary") & "" = "M" Then
                    MSalary = DedecMoneySalary
                Else
                    MSalary = DedecMoneySalary / CountDayWork
                End If
            End If
            sumNote = sumNote & "(รอบวันทำงาน " & CountDayWork & ")"
            LateOver = 0
            ' cklateover1 serves both as the threshold for late pricing and as the number of
            ' minutes forgiven before pricing.
            LateOver = Val(ds_Table.Tables("TAP_Config_servicLeave").Rows(0).Item("cklateover1") & "")

            ' A zero base skips all pricing, so SumField(0) and SumField(1) stay at their reset
            ' value of 0 for that person.
            If DedecMoneySalary > 0 Then
                If ds_Table.Tables("TAP_Config_servicLeave").Rows(0).Item("cklateover") = True Then
                    ' Example: a threshold of 10 with 40 late minutes prices 30 minutes; a total
                    ' below the threshold prices none.
                    If L(3) >= LateOver Then
                        L(3) = L(3) - Val(ds_Table.Tables("TAP_Config_servicLeave").Rows(0).Item("cklateover1") & "")
                        If L(3) < 0 Then
                            L(3) = 0
                        End If
                        If RowServiceTemp.Item("TypeProcessSalary") & "" = "M" Then
                            ' Type "M" prices a minute from MSalary / CountDayWork / HP_M; other
                            ' types price it from MSalary / HP_D.
                            SumcktimeLateDay = L(3) * (MSalary / CountDayWork / M_Declared.LoginTime.HP_M)
                        Else
                            SumcktimeLateDay = L(3) * (MSalary / M_Declared.LoginTime.HP_D)
                        End If

                        SumcktimeLateDay = Format(SumcktimeLateDay, CkDigi)
                        sumNote += ",สาย[" & L(3) & "][" & SumcktimeLateDay & "]"
                    End If
                End If

                ' Early-out minutes are priced whenever any exist; ckBeforceover1 minutes are
                ' forgiven first and a negative remainder clamps to 0.
                If ds_Table.Tables("TAP_Config_servicLeave").Rows(0).Item("ckBeforceover") = True Then
                    If L(4) > 0 Then
                        L(4) = L(4) - Val(ds_Table.Tables("TAP_Config_servicLeave").Rows(0).Item("ckBeforceover1") & "")
                        If L(4) < 0 Then
                            L(4) = 0
                        End If
                        If RowServiceTemp.Item("TypeProcessSalary") & "" = "M" Then
                            SumcktimeBeforceDay = L(4) * (MSalary / CountDayWork / M_Declared.LoginTime.HP_M)
                        Else
                            SumcktimeBeforceDay += L(4) * (MSalary / M_Declared.LoginTime.HP_D)
                        End If
                        SumcktimeBeforceDay = Format(SumcktimeBeforceDay, CkDigi)
                        sumNote += ",ออกก่อน[" & L(4) & "][" & SumcktimeBeforceDay & "]"
                    End If
                End If

                ' With this flag, absence and excess leave are priced per day; without it, ckabs1
                ' with any absence, or any excess leave, forfeits the whole base.
                If ds_Table.Tables("TAP_Config_servicLeave").Rows(0).Item("ckAbsLeaveLORBETORSalary") = True Then
                    If ABSL > 0 Then
                        If RowServiceTemp.Item("TypeProcessSalary") & "" = "M" Then
                            ' Example: type "M" with MSalary 3000, CountDayWork 30 and ABSL 2
                            ' gives 2 × 100 = 200.
                            Sumckabs = ABSL * (MSalary / CountDayWork)
                        Else
                            Sumckabs = ABSL * MSalary
                        End If
                        Sumckabs = Format(Sumckabs, CkDigi)
                        sumNote += ",ขาดงาน[" & ABSL & "][" & Sumckabs & "]"
                    End If
                    If CountL > 0 Then
                        If RowServiceTemp.Item("TypeProcessSalary") & "" = "M" Then
                            SumcktimeAbsLeave = CountL * (MSalary / CountDayWork)
                        Else
                            SumcktimeAbsLeave = CountL * MSalary
                        End If

                        SumcktimeAbsLeave = Format(SumcktimeAbsLeave, CkDigi)
                        sumNote += ",ลา[" & CountL & "][" & SumcktimeAbsLeave & "]"
                    End If
                Else


                    If ds_Table.Tables("TAP_Config_servicLeave").Rows(0).Item("ckabs1") = True Then
                        If ABSL > 0 Then
                            DedecMoneySalary = 0
                        End If
                    End If
                    If CountL > 0 Then
                        DedecMoneySalary = 0
                    End If
                End If
                SumField(0) = DedecMoneySalary
                ' Per-day amounts plus the combined percentage of late tiers and warning slips.
                ' Example: base 1000, per-day deductions 150 and 10% give 150 + 100 = 250, leaving
                ' 750.
                SumField(1) = Sumckabs + SumcktimeAbsLeave + SumcktimeLateDay + SumcktimeBeforceDay

                SumField(1) = Val(SumField(1)) + (Val(SumField(0)) * (SumDecLate / 100))

                If SumSickMeet > 0 Then 'ใบเตือน
                    sumNote += "ใบเตือน " & SumSickMeet & " ใบ[" & (Val(SumField(0)) * (SumDecLate / 100)) & "]"
                End If
                ' Deductions are capped at the base, e.g. 1200 against a base of 1000 becomes 1000
                ' and the payout becomes 0.
                If Val(SumField(1) & "") >= Val(SumField(0)) Then
                    SumField(1) = Val(SumField(0) & "")
                End If
                SumField(1) = Val(SumField(1)) + SumNoteLate
                DedecMoneySalary = Format(SumField(0) - Val(SumField(1)), CkDigi)
            End If
            ' ckprice marks a person paid in full with nothing deducted; the after-loop step sums
            ' DedecPer1 from rows with 0 and spreads that sum over rows with 1.
            If DedecMoneySalary = SumField(0) And DedecMoneySalary > 0 Then
                ckprice = 1
            Else
                ckprice = 0
            End If

            ' SumField(1) is stored as DedecPer1, the deduction later totalled, and DedecPer2
            ' shows the base with the even share in parentheses.
            Save_Data2(RowServiceTemp.Item("PersonID"), DedecMoneySalary, ABSL, CountL, STLate, STBeforce, SumDecLate & "", SumField(1), SumField(0) & "  (" & SumField(2) & ")", sumNote, ckprice)
            ' Progress is written every 10 persons, e.g. 30 of 120 reports 25; the final 100 is
            ' written after the loop.
            If CountSum(1) Mod 10 = 0 Then
                Ex_ProcessPercent(Format(CountSum(1) / CountSum(2) * 100, CkDigi))
            End If
        Next
        Even_Log("หาค่าเฉลี่ยต่อ", 0)
        Try
            DedecMoneySalary = 0
            Try
                ds_Table.Tables("D").Clear()
                Reset()
            Catch ex As Exception
            End Try
            ' Resignstatus=1, chkDeletePerson=1 and the company filter select whose period rows
            ' are totalled; only rows not paid in full contribute.
            H_Where = "  Where   (     ckpaymoneyFull = 0 " & _
                                         "and  TMP_Service.Y_Service='" & Y_Service & "'" & _
                                            " and TMP_Service.M_Service='" & M_Service & "'" & _
                                        ") and (PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1 and PNT_Person.CompanyID=" & IDCompany & ")"

            sqlStr = "Select Sum(cast(TMP_Service.DedecPer1 as float)) as D " _
                                            & M_Declared.LoginTime.sqlForm & "  INNER JOIN TMP_Service ON PNT_Person.PersonID = TMP_Service.PersonID " _
                                           & H_Where _
                                            & "  "
            da_Table.GetDataset(ds_Table, sqlStr, "D", False)
            ' A SUM over no rows yields a null cell, which Val turns into 0; this total becomes
            ' TotalDec whatever the ckLORBETOR setting.
            DedecMoneySalary = Val(ds_Table.Tables("D").Rows(0).Item("D") & "")
            TotalDec = DedecMoneySalary
            ' When set, the deduction pool is split evenly among the persons paid in full.
            ' Example: 900 pooled over 3 such rows adds 300 to each.
            If ds_Table.Tables("TAP_Config_servicLeave").Rows(0).Item("ckLORBETOR") = True Then
                Try
                    ds_Table.Tables("D").Clear()
                    Reset()
                Catch ex As Exception
                End Try
                H_Where = "  Where   (     ckpaymoneyFull = 1 " & _
                                         "and  TMP_Service.Y_Service='" & Y_Service & "'" & _
                                            " and TMP_Service.M_Service='" & M_Service & "'" & _
                                        ") and (PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1 and PNT_Person.CompanyID=" & IDCompany & ")"

                sqlStr = "Select Count (TMP_Service.Personid )  as D " _
                                    & M_Declared.LoginTime.sqlForm & "  INNER JOIN TMP_Service ON PNT_Person.PersonID = TMP_Service.PersonID " _
                                    & H_Where _
                                    & "  "
                da_Table.GetDataset(ds_Table, sqlStr, "D", False)

                DedecMoneySalary = Format(DedecMoneySalary / Val(ds_Table.Tables("D").Rows(0).Item("D") & ""), CkDigi)

                cExecute = New connExecute("")
                Try
                    H_Where = "  Where   (     ckpaymoneyFull =1 " & _
                                         "and  TMP_Service.Y_Service='" & Y_Service & "'" & _
                                            " and TMP_Service.M_Service='" & M_Service & "'" & _
                                        ") and (PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1 and PNT_Person.CompanyID=" & IDCompany & ")"

                    ' One UPDATE writes a note of the form "old+share =new" and adds the share to
                    ' Money_Service, using the same join and filters as the count.
                    cmdsqlStr = "update  TMP_Service set    TMP_Service.Note_= convert(nvarchar ,  TMP_Service.Money_Service)  + '+" & DedecMoneySalary & " =' + convert(nvarchar ,  TMP_Service.Money_Service + " & DedecMoneySalary & " )  " & _
                                   ", TMP_Service.Money_Service = TMP_Service.Money_Service + " & DedecMoneySalary _
                                    & M_Declared.LoginTime.sqlForm & "  INNER JOIN TMP_Service ON PNT_Person.PersonID = TMP_Service.PersonID " _
                                    & H_Where _
                                    & "  "
                    cExecute.BeginTransaction()
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                End Try

            End If
        Catch ex As Exception
        End Try
        Even_Log("Update_", 0)
        ' Runs whether or not the redistribution happened, storing TotalDec on the period's
        ' TAP_MainService header.
        Update_()
        ' Marks the process log complete at 100 percent with an empty memo, matched by
        ' UserProcess.
        If Case_ = 2 Then
            Try
                cExecute = New connExecute(SQL_Connectionstr)
                cExecute.BeginTransaction()
                cmdsqlStr = "Update TAM_ProcessLog set  Status_=1  ,ProcessPercent=100 , Time_EndProcess=getdate()  , Memo_ = ? Where  userID = ?"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.sqlParameter_Value("@p1", "NT", "")
                cExecute.sqlParameter_Value("@p2", "NT", UserProcess)
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Matches the header by year, month and company, so every TAP_MainService row for that period
    ''' gets the same Total_Dec.
    ''' </summary>
    Sub Update_()
        cExecute = New connExecute("")
        Try
            cmdsqlStr = "Update  TAP_MainService   set  Total_Dec = " & Val(TotalDec) & _
                      "    Where MY_Service='" & Y_Service & "' and MM_Service ='" & M_Service & "' and ID_Company=" & IDCompany & " "
            cExecute.BeginTransaction()
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
    End Sub
    ''' <summary>
    ''' Removes every TMP_Service row of the company's persons across all periods, not only the
    ''' current Y_Service and M_Service.
    ''' </summary>
    Sub Del_Data()
        cExecute = New connExecute("")
        Try
            cmdsqlStr = "DELETE  TMP_Service   FROM  PNT_Person INNER JOIN  TMP_Service ON PNT_Person.PersonID = TMP_Service.PersonID  WHERE    PNT_Person.CompanyID = " & IDCompany
            cExecute.BeginTransaction()
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
    End Sub
    ''' <summary>
    ''' CountPerson goes into PersonCount and M into MoneyEmp, while MoneyAll holds the unsplit
    ''' Money_Service; both amounts are rounded through CkDigi, and a failure rolls back without
    ''' reaching the caller.
    ''' </summary>
    Sub Save_M(ByVal CountPerson As Double, ByVal M As Double)
        cExecute = New connExecute("")
        Try
            cmdsqlStr = " INSERT INTO TAP_MainService(MY_Service,MM_Service,PersonCount,MoneyAll,MoneyEmp,M_Note,ID_Company,Day_base ) " _
                & " VALUES('" & Y_Service & "','" & M_Service & "','" & CountPerson & "','" & Format(Val(Money_Service), CkDigi) & "','" & Format(M, CkDigi) & "',''," _
                & IDCompany & "," & Val(Count_Day) _
                & "  )"

            cExecute.BeginTransaction()
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()

        Catch ex As Exception
            cExecute.Rollback()
        End Try
    End Sub
    ''' <summary>
    ''' Non-positive or unformattable amounts are saved as 0; a DedecPerCen of "0" is saved blank
    ''' and any other value gets " %" appended, e.g. "15" becomes "15 %".
    ''' </summary>
    Sub Save_Data2(ByVal PersonID As Double, ByVal M As Double, ByVal ABS As String, ByVal L As String, ByVal TLate As String, ByVal TBeforce As String, ByVal DedecPerCen As String, ByVal M1 As String, ByVal M2 As String, ByVal note2 As String, ByVal ckpaymoneyFull As Integer)
        If DedecPerCen = "0" Then
            DedecPerCen = ""
        Else
            DedecPerCen = DedecPerCen & " %"
        End If
        Try
            If Val(Format(M, CkDigi)) <= 0 Then
                M = 0
            End If
        Catch ex As Exception
            M = 0
        End Try
        cExecute = New connExecute("")
        Try
            cmdsqlStr = " INSERT INTO TMP_Service(PersonID,Y_Service,M_Service,Money_Service,DayABS,LeaveD,Late,Beforce,DedecPerCen,DedecPer1,DedecPer2,Note2,ckpaymoneyFull) " _
                & " VALUES(" & PersonID & ",'" & Y_Service & "','" & M_Service & "'," & Format(M, CkDigi) _
                & ",'" & ABS & "','" & L & "','" & TLate & "','" & TBeforce _
                & "','" & DedecPerCen & "','" & M1 & "','" & M2 & "','" & note2 & "'," & ckpaymoneyFull & " )"

            cExecute.BeginTransaction()
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
    End Sub
    ''' <summary>
    ''' Runs only when Case_ is 2; the percent goes into the statement text while UserProcess is
    ''' passed as a parameter, and any error only reaches Even_Log.
    ''' </summary>
    Private Sub Ex_ProcessPercent(ByVal Percent As String)
        If Not Case_ = 2 Then
            Exit Sub
        End If
        Try
            cExecute = New connExecute(SQL_Connectionstr)
            cExecute.BeginTransaction()
            cmdsqlStr = "Update TAM_ProcessLog set ProcessPercent=" & Percent & "  Where  userID = ? "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.sqlParameter_Value("@p1", "NT", UserProcess)
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
            Even_Log("Ex_MicrosoftDataBase Success", 0)
        Catch ex As Exception
            Even_Log("Ex_MicrosoftDataBase Error", 0)
        End Try
    End Sub
    ''' <summary>
    ''' Runs whatever statement it is given, in its own transaction against SQL_Connectionstr, and
    ''' only when Case_ is 2; any failure is logged, not raised.
    ''' </summary>
    Sub Ex_MicrosoftDataBase(ByVal SQL_EX As String)

        If Not Case_ = 2 Then
            Exit Sub
        End If
        Try
            cExecute = New connExecute(SQL_Connectionstr)
            cExecute.BeginTransaction()
            cmdsqlStr = SQL_EX
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
            Even_Log("Ex_MicrosoftDataBase Success", 0)
        Catch ex As Exception
            Even_Log("Ex_MicrosoftDataBase Error", 0)
        End Try
    End Sub
End Class
