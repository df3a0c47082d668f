' Computes each employee's attendance-based payroll figures for a chosen date range and period,
' and writes one row per person into TMP_SEECalToPayroll. Cal first reads the company's
' minutes-per-day settings into Companysetup. It then walks the Person rows and, for each, deletes
' the old row for the same year, month and period. Next it runs several TAM_TimeDay aggregates
' over that person's effective range (Day(1) to Day(2)), turns the minutes into day counts and
' money amounts, and inserts the result in its own transaction. The shared Ds_Table tables
' "WorkDay" and "LateC" are reused by every query, so each is cleared before it is refilled.
Imports VB = Microsoft.VisualBasic


Imports System
Imports TimeAtt.M_MsgManager
Imports System.Windows.Forms
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.Sql
Imports TimeAtt.M_Declared
Imports Microsoft.Office.Interop
Imports Microsoft.Office

Partial Public Class frmTeltaRix
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Rebuilt at the start of each Cal run. It holds HP_D and HP_M as minutes, plus Dayper_Month,
    ''' and later steps divide by all three.
    ''' </summary>
    Friend WithEvents Companysetup As Company_setup

    Sub Cal()
        Dim Total_Absent As Double
        Dim Chk_Com As Integer
        Dim Total_Work As Double
        Dim P_Dr As DataRow
        Dim C_Dr As DataRow
        Dim Row_WorkDayT As DataRow
        Dim EmpL As DataRow
        Dim EmpP As DataRow
        Dim Contribution As Double
        Dim Datestr As String
        Dim DateRange As String
        Dim Milk As Double
        Dim TAbsent As Double
        Dim ThS As String
        Dim MHolidayC As Double
        Dim TAbsentC As Double
        Dim TimeBlank As Double
        Dim Lates As Integer
        Dim SumLate As Double
        Dim SumAbsent As Double
        Dim i As Integer
        Dim Cmd As Double
        Dim SatOT As Double
        Dim TCko As Double
        Dim NotPay As Double
        Dim ML3 As Double
        Dim ML4 As Double
        Dim ML2 As Double
        Dim ML1 As Double
        Dim RowW As DataRow
        Dim TotalDayWork As Double
        Dim TotalDayLeave As Double
        Dim HolidayCount As Double
        Dim SumOverDay As Double
        Dim Day1 As Double
        Dim Day2 As Double
        Dim M4 As Double
        Dim Day_Work As Double
        Dim M6 As Double
        Dim M7 As Double
        Dim CkNews As Integer
        ' Only indexes 1 and 2 are used: Day(1) is the range start, which can move to a person's
        ' start date, and Day(2) is always ccb2.
        Dim Day(2) As DateTime
        ' CountP(0) is the number of Person rows and CountP(1) the number processed so far;
        ' together they drive the progress bar.
        Dim CountP(2) As Long
        Dim SumM(3) As Double
        Dim ckTime As Double
        Dim Ckm As String
        Dim M10 As Double
        Dim SumT(12) As Double
        Dim SumH3(4) As Double
        ' Keeps the message of the most recent failed delete. An empty value at the end selects
        ' the success message instead of the error box.
        Dim ErrMSg As String = ""
        Day(1) = ccb1.Value
        Day(2) = ccb2.Value
        Call LoadDataOptionProcess()
        Try
            ' Wrapped in Try because Tables returns Nothing for a table that has not been loaded
            ' yet, and calling Clear on it would throw.
            Ds_Table.Tables("TAM_SETUPCompany").Clear()
        Catch ex As Exception
        End Try
        Companysetup = New Company_setup
        sqlStr = "SELECT  TAM_SETUPCompany.*  FROM TAM_SETUPCompany Where ID_Company=" & LoginTime.ID_Company & "  "
        Da_Table.GetDataset(Ds_Table, sqlStr, "TAM_SETUPCompany")
        If Ds_Table.Tables("TAM_SETUPCompany").Rows.Count > 0 Then
            RowW = Ds_Table.Tables("TAM_SETUPCompany").Rows(0)
            Dim S As String()
            ' HP_D and HP_M are stored as "H:M" text and converted to minutes, so "08:00" gives
            ' 8*60+0 = 480. A value with no colon has no S(1), and this line throws.
            S = Split(RowW("HP_D"), ":")
            Companysetup.HP_D = Val(S(0)) * 60 + Val(S(1))
            S = Split(RowW("HP_M"), ":")
            Companysetup.HP_M = Val(S(0)) * 60 + Val(S(1))
            ' Dayper_Month later divides M2 in the M7 calculation and caps M10.
            Companysetup.Dayper_Month = Val(RowW("DperMonth") & "")

        End If

        CountP(0) = 0
        CountP(1) = 0
        CountP(2) = 0
        XtraProgressBar1.BarValue = 0
        CountP(0) = Ds_Table.Tables("Person").Rows.Count
        Datestr = ""
        For Each P_Dr In Ds_Table.Tables("Person").Rows
            CountP(1) += 1


            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                ' Shows a whole percentage, so the 25th of 200 people gives Int(12.5) = 12.
                ' Updates stop once BarValue reaches BarMax.
                XtraProgressBar1.BarValue = Int(CountP(1) / CountP(0) * 100)
                XtraProgressBar1.TextBegin = P_Dr("NName") & "... "
                XtraProgressBar1.BarPerformStep()
            End If
            ' People whose StartDate is on or after the range end are skipped entirely, so any
            ' existing row they have is neither deleted nor replaced.
            If P_Dr("StartDate") >= ccb2.Value Then
            Else

                cExecute = New connExecute("")
                Try
                    ' The old row is deleted first so a rerun replaces the person's figures
                    ' instead of adding a second row. The delete runs in its own transaction, and
                    ' if it fails it is rolled back, the person is skipped and the error is shown
                    ' after the run.
                    cmdsqlStr = "Delete TMP_SEECalToPayroll  Where  Period_ =" & Val(ccmPeriod.Text & "") & " and   " & _
                    "Year_=" & ccmYear.Value.Year & " and Month_ =" & mccMonth.Value & "  and  Personid=" & P_Dr("Personid")
                    cExecute.BeginTransaction()
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                    ErrMSg = ex.Message
                    Continue For
                End Try
                CkNews = 0

                ' A person who started inside the range is flagged with CkNews = 1 and measured
                ' from their start date. Everyone else is measured from ccb1.
                If P_Dr("StartDate") >= ccb1.Value.Date And P_Dr("StartDate") <= ccb2.Value.Date Then
                    DateRange = Format(P_Dr("StartDate"), "dd/MM/yy") & "-" & ccb2.Value.ToString("dd/MM/yy")
                    Day(1) = P_Dr("StartDate")
                    CkNews = 1
                Else
                    DateRange = ccb1.Value.ToString("dd/MM/yy") & "-" & ccb2.Value.ToString("dd/MM/yy")
                    Day(1) = ccb1.Value
                End If


                ' Copies columns M1..M12 and H1..H4. A missing column throws and is caught, so
                ' that slot becomes 0. SumT(1) is later written to both M1 and SumY.
                For i = 1 To 12
                    Try
                        SumT(i) = Val(P_Dr("M" & i) & "")
                    Catch ex As Exception
                        SumT(i) = 0
                    End Try
                Next
                For i = 1 To 4
                    Try
                        SumH3(i) = Val(P_Dr("H" & i) & "")
                    Catch ex As Exception
                        SumH3(i) = 0
                    End Try
                Next


                Day_Work = 0


                Try
                    Ds_Table.Tables("WorkDay").Clear()
                Catch ex As Exception

                End Try
                sqlStr = " and  TAM_TimeDay.C_DayInc_D  > 0 and  (TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(Day(1)) & "' and '" & M_Num.ConvertDate(Day(2)) & "')   "
                ' Sums minutes on days with C_DayInc_D > 0, after subtracting
                ' LeaveI2+LeaveI3+LeaveI4. With no matching days the sum is NULL, and Val of ""
                ' gives 0.
                sqlStr = "SELECT sum(TAM_TimeDay.C_DayInc_D - (TAM_TimeDay.LeaveI2+TAM_TimeDay.LeaveI3+TAM_TimeDay.LeaveI4)  ) as Work From TAM_TimeDay Where Personid=" & P_Dr("PersonID") & sqlStr
                Da_Table.GetDataset(Ds_Table, sqlStr, "WorkDay")
                Day_Work = Val(Ds_Table.Tables("WorkDay").Rows(0)("Work") & "")
                ' TypeProcessSalary "M" divides by HP_M and any other value divides by HP_D. For
                ' example, 10560 minutes / 480 = 22 days.
                If P_Dr("TypeProcessSalary") = "M" Then
                    Day_Work = Day_Work / Companysetup.HP_M

                Else
                    Day_Work = Day_Work / Companysetup.HP_D
                End If
                ' Rounds Day_Work through the CkDigi format pattern. Every Select below compares
                ' against this rounded value.
                Day_Work = Val(Format(Day_Work, CkDigi))

                TotalDayWork = 0
                TotalDayLeave = 0

                ' For fewer than 24 days worked, leave is 30 minus the days, so 20 days gives 10
                ' and 22.5 days gives 7.5.
                Select Case Day_Work

                    Case 0
                        TotalDayLeave = 30

                    Case Is < 24
                        TotalDayLeave = 30 - Day_Work

                    Case Else
                        ' The period length counts both ends, so ccb1 on the 1st and ccb2 on the
                        ' 31st gives 31. Only the exact day counts listed set a value. Any other
                        ' count of 24 or more, and every count in a 28-day period, leaves
                        ' TotalDayLeave at 0.
                        Select Case DateDiff(DateInterval.Day, ccb1.Value.Date, ccb2.Value.Date) + 1
                            Case 31
                                If Day_Work = 24 Then TotalDayLeave = 3
                                If Day_Work = 25 Then TotalDayLeave = 2
                                If Day_Work = 26 Then TotalDayLeave = 1
                            Case 30
                                If Day_Work = 24 Then TotalDayLeave = 6
                                If Day_Work = 25 Then TotalDayLeave = 5
                            Case 29
                                If Day_Work = 24 Then TotalDayLeave = 6
                            Case 28

                        End Select
                End Select
                TotalDayWork = 0

                ' Roughly one extra day for every six whole days worked. The upper counts depend on how
                ' long the period is.
                Select Case Day_Work
                    Case Is < 6
                        TotalDayWork = 0
                    Case Is < 12
                        TotalDayWork = 1
                    Case Is < 18
                        TotalDayWork = 2
                    Case Is < 24
                        TotalDayWork = 3
                    Case Else
                        ' Same exact-match rule as above: in a 31-day period, 24 to 27 days or a
                        ' fractional count leaves TotalDayWork at 0.
                        Select Case DateDiff(DateInterval.Day, ccb1.Value.Date, ccb2.Value.Date) + 1
                            Case 31
                                If Day_Work = 28 Then TotalDayWork = 1
                                If Day_Work = 29 Then TotalDayWork = 2
                                If Day_Work = 30 Then TotalDayWork = 3
                                If Day_Work = 31 Then TotalDayWork = 4
                            Case 30
                                If Day_Work = 24 Then TotalDayWork = 4
                                If Day_Work = 25 Then TotalDayWork = 4
                                If Day_Work = 27 Then TotalDayWork = 1
                                If Day_Work = 28 Then TotalDayWork = 2
                                If Day_Work = 29 Then TotalDayWork = 3
                                If Day_Work = 30 Then TotalDayWork = 4
                            Case 29
                                If Day_Work = 24 Then TotalDayWork = 4
                                If Day_Work = 26 Then TotalDayWork = 1
                                If Day_Work = 27 Then TotalDayWork = 2
                                If Day_Work = 28 Then TotalDayWork = 3
                                If Day_Work = 29 Then TotalDayWork = 4
                            Case 28

                                If Day_Work = 25 Then TotalDayWork = 1
                                If Day_Work = 26 Then TotalDayWork = 2
                                If Day_Work = 27 Then TotalDayWork = 3
                                If Day_Work = 28 Then TotalDayWork = 4
                        End Select
                End Select
                ' Anyone who started inside the range gets no extra days, whatever the count
                ' computed above.
                If P_Dr("StartDate") >= ccb1.Value.Date And P_Dr("StartDate") <= ccb2.Value.Date Then
                    TotalDayWork = 0
                End If
                HolidayCount = 0
                Try
                    Ds_Table.Tables("WorkDay").Clear()
                Catch ex As Exception

                End Try

                sqlStr = " and ( TAM_TimeDay.TimeIN  is not null and TAM_TimeDay.TimeOut    is not null)       and TAM_Holiday.ID_Company=" & LoginTime.ID_Company & " and TAM_PlateHoliday.NamePlateHoliday ='SEE' " _
                        & " and  TAM_TimeDay.C_DayInc_D  > 0 and  (TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(Day(1)) & "' and '" & M_Num.ConvertDate(Day(2)) & "')   "
                ' Counts the person's TAM_TimeDay rows that fall on dates in the company's holiday
                ' plate named 'SEE', with both TimeIN and TimeOut present and C_DayInc_D > 0.
                sqlStr = "SELECT count(*) as Work  FROM  TAM_PlateHoliday INNER JOIN   TAM_Holiday ON dbo.TAM_PlateHoliday.ID_PlateHoliday =  TAM_Holiday.ID_PlateHoliday " _
                       & "INNER JOIN TAM_TimeDay ON  TAM_Holiday.Holiday_Date = TAM_TimeDay.WorkDay   Where Personid=" & P_Dr("PersonID") & sqlStr
                Da_Table.GetDataset(Ds_Table, sqlStr, "WorkDay")
                HolidayCount = Val(Ds_Table.Tables("WorkDay").Rows(0)("Work") & "")

                ' The monthly base is TotalSalary + Salary + Contribution + H2 + H3 + M1. It
                ' divided by 30 gives the daily rate used by M4, SumOverDay and SumL.
                Total_Work = Val(P_Dr("TotalSalary") & "") + Val(P_Dr("Salary") & "") + Val(P_Dr("Contribution") & "") + Val(P_Dr("H2") & "") + Val(P_Dr("H3") & "") + Val(P_Dr("M1") & "")

                Contribution = Val(P_Dr("Contribution") & "")
                ' The NigthShift column is added to the base for the leave deduction, the
                ' extra-day amount and holiday pay, and it is written back unchanged as
                ' NigthShift.
                NotPay = Val(P_Dr("NigthShift") & "")

                ML3 = Val(P_Dr("H2") & "")
                ML4 = Val(P_Dr("H3") & "")

                ' Worked example: a base of 15000, NotPay 0 and TotalDayLeave 10 gives 15000/30*10
                ' = 5000.
                M4 = (Total_Work + NotPay) / 30 * TotalDayLeave
                TAbsentC = 0
                Try
                    Ds_Table.Tables("WorkDay").Clear()
                Catch ex As Exception

                End Try
                sqlStr = " and  (TAM_TimeDay.LeaveI1+LeaveI5)  > 0 and  (TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(Day(1)) & "' and '" & M_Num.ConvertDate(Day(2)) & "')   "
                ' Sums TLeaveI minutes on days where LeaveI1+LeaveI5 > 0. The result stays at 0
                ' when the sum is NULL or not positive.
                sqlStr = "SELECT sum(TAM_TimeDay.TLeaveI) as L From TAM_TimeDay Where Personid=" & P_Dr("PersonID") & sqlStr
                Da_Table.GetDataset(Ds_Table, sqlStr, "WorkDay")
                If Val(Ds_Table.Tables("WorkDay").Rows(0)("L") & "") > 0 Then TAbsentC = Val(Ds_Table.Tables("WorkDay").Rows(0)("L") & "")

                ' ML1 takes H4 only if Day_Work reaches the txtWorkDay threshold, the person did
                ' not start after ccb1, and TAbsentC is zero.
                If Day_Work >= Val(txtWorkDay.Text & "") Then
                    ML1 = Val(P_Dr("H4") & "")

                    If CkNews = 1 And P_Dr("StartDate") > ccb1.Value And P_Dr("StartDate") <= ccb2.Value Then ML1 = 0

                    ' TAbsentC is still in minutes at this point. That does not matter here,
                    ' because only whether it is above zero is tested.
                    If TAbsentC > 0 Then ML1 = 0
                Else
                    ML1 = 0
                End If

                ' Format returns text in the CkDigi pattern, and that text converts back to Double
                ' on assignment, which rounds these amounts.
                M4 = Format(M4, CkDigi)
                ML3 = Format(ML3, CkDigi)
                ML4 = Format(ML4, CkDigi)


                M6 = 0
                M7 = 0
                M10 = 0
                Try
                    Ds_Table.Tables("WorkDay").Clear()
                Catch ex As Exception

                End Try
                sqlStr = " and  ( TLeaveI-(TAM_TimeDay.LeaveI1+LeaveI5) ) > 0 and  (TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(Day(1)) & "' and '" & M_Num.ConvertDate(Day(2)) & "')   "
                ' Sums TLeaveI on days where it exceeds LeaveI1+LeaveI5. This is the leave that is
                ' not counted in TAbsentC.
                sqlStr = "SELECT sum(TAM_TimeDay.TLeaveI) as L From TAM_TimeDay Where Personid=" & P_Dr("PersonID") & sqlStr
                Da_Table.GetDataset(Ds_Table, sqlStr, "WorkDay")

                Cmd = 0


                If P_Dr("TypeProcessSalary") = "M" Then
                    M10 = Val(Ds_Table.Tables("WorkDay").Rows(0)("L") & "") / Companysetup.HP_M
                    ' Leave days above Dayper_Month are set to 30, not to Dayper_Month.
                    If M10 > Companysetup.Dayper_Month Then M10 = 30
                    ' Worked example: M2 3000, Dayper_Month 30 and M10 2 gives 3000/30*2*0.4 = 80.
                    ' Both branches differ only in the divisor used for M10.
                    M7 = (Val(P_Dr("M2") & "") / Companysetup.Dayper_Month) * M10 * 0.4
                    Cmd = 0
                Else
                    M10 = Val(Ds_Table.Tables("WorkDay").Rows(0)("L") & "") / Companysetup.HP_D
                    If M10 > Companysetup.Dayper_Month Then M10 = 30
                    M7 = (Val(P_Dr("M2") & "") / Companysetup.Dayper_Month) * M10 * 0.4
                    Cmd = 0
                End If

                ' Only the employee type HOSTEL, compared without regard to case, gets M6 = H1 per
                ' worked day.
                If (P_Dr("EmpTypeNameT") & "").ToString.ToUpper = "HOSTEL" Then M6 = Val(P_Dr("H1") & "") * Day_Work
                If TotalDayWork > 0 Then
                    ' Worked example: (15000+0)/30*2 extra days = 1000.
                    SumOverDay = (Total_Work + NotPay) / 30 * TotalDayWork
                Else
                    SumOverDay = 0
                End If
                SumOverDay = Format(SumOverDay, CkDigi)
                ckTime = 0
                Try
                    Ds_Table.Tables("WorkDay").Clear()
                Catch ex As Exception

                End Try
                sqlStr = " and   (TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(Day(1)) & "' and '" & M_Num.ConvertDate(Day(2)) & "')   "
                sqlStr = "SELECT Sum(OTH6) as Work From TAM_TimeDay Where Personid=" & P_Dr("PersonID") & sqlStr
                Da_Table.GetDataset(Ds_Table, sqlStr, "WorkDay")

                ' The OTH6 total is divided by 60. ckTime keeps this unscaled value for column M4,
                ' while TCko is multiplied by U below.
                TCko = Val(Ds_Table.Tables("WorkDay").Rows(0)("Work") & "") / 60

                ckTime = TCko

                Dim LevelCode As Integer
                Dim U As Double = 0
                Dim SumL As Double

                Try
                    ' A missing, unreadable or zero LevelCode falls back to 48. Because U divides
                    ' by LevelCode, this default also keeps the divisor non-zero.
                    LevelCode = Val(P_Dr("LevelCode") & "")
                    If LevelCode = 0 Then LevelCode = 48
                Catch ex As Exception
                    LevelCode = 48
                End Try

                ' U is the base times 12, divided by 52*LevelCode, then doubled. A base of 15600
                ' with LevelCode 48 gives 187200/2496*2 = 150.
                U = (Total_Work * 12) / (52 * LevelCode) * 2
                TCko = TCko * U
                TCko = Format(TCko, CkDigi)
                If HolidayCount > 0 Then

                    ' People starting on or after the fixed cutoff date get the daily rate per
                    ' holiday. Earlier starters get the U-style rate times 8, so 15600 with
                    ' LevelCode 48 gives 150*8 = 1200 per holiday.
                    If P_Dr("StartDate") >= #12/1/2020# Then
                        SumL = ((Total_Work + NotPay) / 30) * HolidayCount
                    Else
                        SumL = (((Total_Work + NotPay) * 12) / (52 * LevelCode) * 2 * 8) * HolidayCount
                    End If

                Else

                    SumL = 0
                End If
                SumL = Format(SumL, CkDigi)
                Dim UW As Integer = 0
                Dim Catt As Double = 0


                If P_Dr("TypeProcessSalary") = "M" Then
                    ' Turns the leave minutes into days using the same divisor as Day_Work. The
                    ' value in days is what gets written to M5.
                    TAbsentC = TAbsentC / Companysetup.HP_M
                Else
                    TAbsentC = TAbsentC / Companysetup.HP_D
                End If

                ' Catt is the number of worked days net of LeaveI1/LeaveI5 leave, floored at 0.
                Catt = Day_Work - TAbsentC
                If Catt < 0 Then Catt = 0

                ' UW rises by one for each band of six days. A Catt below 1 or above 31 matches no
                ' case and leaves UW at 0.
                Select Case Catt
                    Case 1 To 5
                        UW = 0
                    Case 6 To 11
                        UW = 1
                    Case 12 To 17
                        UW = 2
                    Case 18 To 23
                        UW = 3
                    Case 24 To 31
                        ' When txtSatMax is 4 or less, UW is capped at 4. This branch tests
                        ' Day_Work rather than Catt.
                        If Val(txtSatMax.Text) <= 4 Then
                            If Day_Work >= 24 Then
                                UW = 4
                            End If
                        Else
                            Select Case DateDiff(DateInterval.Day, ccb1.Value.Date, ccb2.Value.Date) + 1
                                Case 31
                                    If Day_Work >= 24 And Day_Work <= 26 Then
                                        UW = 4
                                    End If
                                    If Day_Work >= 27 Then UW = 5
                                Case 30
                                    If Day_Work >= 24 And Day_Work <= 25 Then
                                        UW = 4
                                    End If
                                    If Day_Work >= 26 Then
                                        UW = 5
                                    End If
                                Case 29
                                    If Day_Work = 24 Then
                                        UW = 4
                                    End If
                                    If Day_Work >= 25 Then
                                        UW = 5
                                    End If
                                Case 28
                                    If Day_Work >= 24 Then
                                        UW = 4
                                    End If
                            End Select

                        End If
                End Select

                ' LevelCode 44 gets no SatOT. Otherwise it is UW*4 units at rate U, so UW 4 with U
                ' 150 gives 16*150 = 2400.
                If LevelCode = 44 Then
                    SatOT = 0
                Else
                    SatOT = UW * 4
                    SatOT = U * SatOT
                    SatOT = Format(SatOT, CkDigi)
                End If

                Lates = 0
                SumLate = 0

                Try
                    Ds_Table.Tables("LateC").Clear()
                Catch ex As Exception

                End Try
                sqlStr = " and  (TAM_TimeDay.Late_TimeIn + Beforce_TimeOut ) > 0 and  (TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(Day(1)) & "' and '" & M_Num.ConvertDate(Day(2)) & "')   "
                sqlStr = "SELECT  Sum(TAM_TimeDay.Late_TimeIn + Beforce_TimeOut ) as Late From TAM_TimeDay Where Personid=" & P_Dr("PersonID") & sqlStr
                Da_Table.GetDataset(Ds_Table, sqlStr, "LateC")
                ' Lates holds the summed Late_TimeIn + Beforce_TimeOut as an Integer, so a
                ' fractional sum is rounded on assignment.
                Lates = Val(Ds_Table.Tables("LateC").Rows(0)("Late") & "")
                ' Worked example: base 14400 gives 14400/30/8/60 = 1 per unit, so Lates 90 gives
                ' SumLate 90.
                SumLate = Lates * (Total_Work / 30 / 8 / 60)
                SumLate = Val(Format(SumLate, CkDigi) & "")

                ' The insert uses a new connExecute in its own transaction, separate from the
                ' delete above.
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The placeholders are positional, so the order of the sqlParameter_Value calls
                ' below must follow this column list exactly, from @p1 to @p44.
                cmdsqlStr = " INSERT INTO TMP_SEECalToPayroll(PersonID, Year_, Month_, Period_,RangDate , WorkDay_Month , Holiday_Month,Salary,UserObmevik ,CkNew ,M1,M2,M3,M4,M5,M6,M7,M8," _
                          & "M9,M10,M11,M12, TotalAbsent, TotalWorkDay, Absent, Food, Medical, Diligent,traveling_De,TotalHoliday, TotalHolidayYear,TotalSalary,OverDay,Holiday,OT," _
                          & "EmpType,FoodDEC,Contribution,NigthShift,SAT_OTDAY,TSA ,SumY,LateC,LateB) " _
                          & " VALUES(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?) "

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.sqlParameter_Value("@p1", "NM", P_Dr("Personid"))
                cExecute.sqlParameter_Value("@p2", "I", ccmYear.Value.Year)
                cExecute.sqlParameter_Value("@p3", "I", mccMonth.Value)
                cExecute.sqlParameter_Value("@p4", "I", Val(ccmPeriod.Text & ""))
                cExecute.sqlParameter_Value("@p5", "NV", DateRange)
                cExecute.sqlParameter_Value("@p6", "I", Val(txtWorkDay.Text & ""))
                cExecute.sqlParameter_Value("@p7", "I", Val(txtHoliday.Text & ""))
                cExecute.sqlParameter_Value("@p8", "F", P_Dr("Salary"))

                cExecute.sqlParameter_Value("@p9", "NV", LoginTime.L_User)
                cExecute.sqlParameter_Value("@p10", "I", CkNews)

                ' A non-positive SumT(1) is stored as NULL in M1 rather than as 0 or a negative
                ' value.
                If SumT(1) <= 0 Then

                    cExecute.sqlParameter_Value("@p" & 11, "F", DBNull.Value)
                Else
                    cExecute.sqlParameter_Value("@p" & 11, "F", SumT(1))
                End If
                cExecute.sqlParameter_Value("@p" & 12, "F", M7)
                cExecute.sqlParameter_Value("@p" & 13, "F", M10)
                cExecute.sqlParameter_Value("@p" & 14, "F", ckTime)
                cExecute.sqlParameter_Value("@p" & 15, "F", TAbsentC)
                ' Columns M6 to M12 are always written as NULL.
                cExecute.sqlParameter_Value("@p" & 16, "F", DBNull.Value)
                cExecute.sqlParameter_Value("@p" & 17, "F", DBNull.Value)
                cExecute.sqlParameter_Value("@p" & 18, "F", DBNull.Value)
                cExecute.sqlParameter_Value("@p" & 19, "F", DBNull.Value)
                cExecute.sqlParameter_Value("@p" & 20, "F", DBNull.Value)
                cExecute.sqlParameter_Value("@p" & 21, "F", DBNull.Value)
                cExecute.sqlParameter_Value("@p" & 22, "F", DBNull.Value)
                ' TotalAbsent receives TotalDayLeave, and TotalWorkDay receives Day_Work.
                cExecute.sqlParameter_Value("@p23", "F", TotalDayLeave)
                cExecute.sqlParameter_Value("@p24", "F", Day_Work)


                ' Absent receives M4, Food receives SatOT and Medical receives ML3, each passed
                ' through Cut_Money0_49_0_50up100.
                cExecute.sqlParameter_Value("@p25", "F", M_Num.Cut_Money0_49_0_50up100(M4))
                cExecute.sqlParameter_Value("@p26", "F", M_Num.Cut_Money0_49_0_50up100(SatOT))
                cExecute.sqlParameter_Value("@p27", "F", M_Num.Cut_Money0_49_0_50up100(ML3))

                ' Diligent receives ML1, traveling_De receives ML4, TotalHoliday receives
                ' TotalDayWork and TotalHolidayYear receives HolidayCount.
                cExecute.sqlParameter_Value("@p28", "F", M_Num.Cut_Money0_49_0_50up100(ML1))
                cExecute.sqlParameter_Value("@p29", "F", M_Num.Cut_Money0_49_0_50up100(ML4))
                cExecute.sqlParameter_Value("@p30", "F", TotalDayWork)

                cExecute.sqlParameter_Value("@p31", "F", HolidayCount)
                ' A non-positive TotalSalary is stored as NULL.
                If Val(P_Dr("TotalSalary") & "") <= 0 Then
                    cExecute.sqlParameter_Value("@p32", "F", DBNull.Value)
                Else
                    cExecute.sqlParameter_Value("@p32", "F", M_Num.Cut_Money0_49_0_50up100(Val(P_Dr("TotalSalary") & "")))
                End If

                ' OverDay receives SumOverDay, Holiday receives SumL and OT receives the scaled
                ' TCko.
                cExecute.sqlParameter_Value("@p33", "F", M_Num.Cut_Money0_49_0_50up100(SumOverDay))

                cExecute.sqlParameter_Value("@p34", "F", M_Num.Cut_Money0_49_0_50up100(SumL))

                cExecute.sqlParameter_Value("@p35", "F", M_Num.Cut_Money0_49_0_50up100(TCko))
                cExecute.sqlParameter_Value("@p36", "NV", (P_Dr("EmpTypeNameT") & "").ToString.ToUpper)
                ' FoodDEC receives M6, and the two columns after it receive Contribution and
                ' NotPay.
                cExecute.sqlParameter_Value("@p37", "F", M_Num.Cut_Money0_49_0_50up100(M6))
                cExecute.sqlParameter_Value("@p38", "F", M_Num.Cut_Money0_49_0_50up100(Contribution))
                cExecute.sqlParameter_Value("@p39", "F", M_Num.Cut_Money0_49_0_50up100(NotPay))
                ' SAT_OTDAY stores the day count UW, not the SatOT amount.
                cExecute.sqlParameter_Value("@p40", "F", UW)

                ' TSA receives the full base. Total_Work is then reused to carry SumT(1) into
                ' SumY, so the base is not available after this point.
                cExecute.sqlParameter_Value("@p41", "F", Total_Work)
                Total_Work = 0
                Total_Work = Total_Work + Val(SumT(1) & "")
                cExecute.sqlParameter_Value("@p42", "F", Total_Work)
                ' LateC stores the late total as counted, and LateB stores its money value.
                cExecute.sqlParameter_Value("@p43", "F", Lates)
                cExecute.sqlParameter_Value("@p44", "F", SumLate)

                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
                cExecute = Nothing

            End If
            ' Lets the form repaint and handle input between people during a long run.
            System.Windows.Forms.Application.DoEvents()
        Next
        ' Only one message box is shown per run. It reports either the last delete error or the
        ' completion message.
        If ErrMSg <> "" Then
            MessageBox.Show(ErrMSg, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            MessageBox.Show(TMsg.ประมวลผลวันทำงานเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

End Class
