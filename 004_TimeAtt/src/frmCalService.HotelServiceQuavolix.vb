' Computes each active employee's share of a service-money pool for a date range, applies
' deductions, and then adjusts the saved results in TMP_Service. Company settings come from the
' first row of TAP_Config_servicLeave. They supply leave allowances, late-minute tiers,
' warning-count tiers, absence tiers and forgotten-card tiers. For every employee selected on the
' form, it queries attendance, leave, warning and time-card records and builds a note string TS.
' It then stores the net amount through Save_Data2. After the loop it may share deductions from
' members not paid in full with the full-paid members, and it may carve a fixed amount out of
' every saved row.
Imports System.Transactions
Imports Microsoft.Office.Interop
Partial Public Class frmCalService
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs top to bottom on the shared ds_Table/da_Table pair. Tables are cleared and refilled
    ''' under fixed names ("T", "CHoliday", "ckLeave", "Resign", "D"), so each query overwrites the
    ''' previous person's data before it is read.
    ''' </summary>
    Public Sub CalServiceHotel_quavolix()
        ' stM(0) holds the gross share before deductions, stM(1) the total deductions and stM(2)
        ' the base per-person amount. They are kept as strings and read back through Val.
        Dim stM(3) As String
        ' Stays False unless the config row sets it. It decides later whether the hourly and daily
        ' deduction base is the salary or the service share.
        DecServiceProrate = False

        Try
            ds_Table.Tables("TAP_Config_servicLeave").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "Select * from TAP_Config_servicLeave Where id_Company=" & LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, sqlStr, "TAP_Config_servicLeave", False)
        ' Only indexes 1 to 20 are filled. ckLeave(kk) enables leave type kk, and DayL(kk) is its
        ' free allowance, in the same unit the leave totals are converted to below.
        Dim DayL(20) As Double
        Dim kk As Integer
        Dim ckLeave(20) As Boolean
        If ds_Table.Tables("TAP_Config_servicLeave").Rows.Count > 0 Then
            For kk = 1 To 20
                ckLeave(kk) = ds_Table.Tables("TAP_Config_servicLeave").Rows(0)("L" & kk)
                DayL(kk) = Val(ds_Table.Tables("TAP_Config_servicLeave").Rows(0)("DayL" & kk) & "")
            Next kk
        End If
        ' Five late-minute tiers: LSs is the start, LSE the end and LSD the percentage. With no
        ' config row they all stay 0, and the LSs > 0 checks then switch every tier off.
        Dim LSs(5), LSE(5), LSD(5) As Integer
        If ds_Table.Tables("TAP_Config_servicLeave").Rows.Count > 0 Then
            For kk = 1 To 5
                LSs(kk) = Val(ds_Table.Tables("TAP_Config_servicLeave").Rows(0)("Late" & kk & "S") & "")
                LSE(kk) = Val(ds_Table.Tables("TAP_Config_servicLeave").Rows(0)("Late" & kk & "E") & "")
                LSD(kk) = Val(ds_Table.Tables("TAP_Config_servicLeave").Rows(0)("Late" & kk & "D") & "")
            Next kk
        End If
        Try
            ' Falls back to False when the column is missing or null, or when there is no config
            ' row.
            DecServiceProrate = ds_Table.Tables("TAP_Config_servicLeave").Rows(0)("DecServiceProrate")
        Catch ex As Exception
            DecServiceProrate = False
        End Try

        Try
            ds_Table.Tables("TAM_SETService").Clear()
            Reset()
        Catch ex As Exception
        End Try
        Dim str As String
        Dim j As Integer

        Dim CH, Behave, BH(), BH1(), BH2(), BH3(), ChAb(), ChCKIO() As String


        ' The three radio buttons choose the employee filter. All employees adds nothing, a group
        ' range filters on the chosen Cmb column, and an employee-code range compares PersonCode
        ' text.
        If rdb_All.Checked = True Then str = ""
        If rdb_Cm1.Checked = True Then
            ' A group filter with no group picked ends the whole run before any data is changed.
            If Trim(mcc_SelectGroup.Value & "") = "" Then Exit Sub
            If mcc_SelectGroup.Value > 0 Then str = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
        End If
        ' Single quotes are doubled so that codes containing an apostrophe stay inside the SQL
        ' string literal.
        If rdb_IDEmp.Checked = True Then str = " and (PNT_Person.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "') "

        ' The base filter (active, not deleted, current company) always goes first, so the
        ' optional clause starting with " and" can follow it directly.
        str = "  Where    (PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1 and PNT_Person.CompanyID=" & LoginTime.ID_Company & ")  " & str

        ' One row per selected employee, joined to TAM_SETService. Employees with no
        ' TAM_SETService row are not processed at all. The constant ck1 column rides along with
        ' the rows.
        sqlStr = LoginTime.sqlPersonName
        sqlStr += " ,PNT_Person.Salary,PNT_Person.TypeProcessSalary,PNT_Person.StartDate"
        sqlStr += " ,TAM_SETService.*  ,1 as ck1 "
        sqlStr += LoginTime.sqlForm
        sqlStr += "  INNER JOIN TAM_SETService ON PNT_Person.PersonID = TAM_SETService.PersonID "
        sqlStr += str
        sqlStr += "  Order by PNT_Person.PersonCode "
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_SETService", False)


        Dim Mon As Double
        Dim DMoney As Double = 0
        ' With RadioButton1 the TextBox1 amount is a pool split evenly over the loaded rows.
        ' Otherwise TextBox1 is the per-person amount itself.
        If Me.RadioButton1.Checked = True Then
            Mon = 0

            ' Format returns text, which is stored back into a Double, so the share is rounded to
            ' two places: 10000 over 8 rows gives 1250. With no rows DMoney stays 0.
            If ds_Table.Tables("TAM_SETService").Rows.Count > 0 Then DMoney = Format(Val(TextBox1.Text) / ds_Table.Tables("TAM_SETService").Rows.Count, "##.00")
        Else
            DMoney = Val(TextBox1.Text)
        End If

        ' The undeducted base is kept so that every saved row can show it in parentheses beside
        ' the gross amount.
        stM(2) = DMoney & ""

        ' Everything below reads Rows(0) of the config table, so a company without a config row
        ' stops here, before Save_M or Del_Data touch stored data.
        If ds_Table.Tables("TAP_Config_servicLeave").Rows.Count = 0 Then Exit Sub
        ' Called with the row count and the per-person amount before any per-person row is
        ' written.
        Save_M(ds_Table.Tables("TAM_SETService").Rows.Count, DMoney)
        Dim CK(2) As Long
        CK(0) = 0
        CK(1) = 0
        CK(2) = 0
        XtraProgressBar1.BarValue = 0
        ' CK(0) is the total and CK(1) the running count that drive the progress percentage.
        CK(0) = ds_Table.Tables("TAM_SETService").Rows.Count
        Dim MoneyAll As Double
        ' MoneyAll keeps the base amount so that DMoney can be reset to it for each person,
        ' because the loop modifies DMoney.
        MoneyAll = DMoney
        Del_Data()
        Dim TS As String

        ' Behave and CH are comma-separated BehaveTypeID lists pasted into SQL IN clauses. CH
        ' holds the types that cost the whole share, and Behave the types counted against the BH
        ' tiers.
        Behave = ds_Table.Tables("TAP_Config_servicLeave").Rows(0)("BHConfig") & ""
        ' Each BHConfig column is "from,to,percent". The appended ",,," guarantees at least four
        ' elements, so indexes 0 to 2 exist even for an empty column and then read as 0.
        BH = Split(ds_Table.Tables("TAP_Config_servicLeave").Rows(0)("BHConfig1") & ",,,", ",")
        BH1 = Split(ds_Table.Tables("TAP_Config_servicLeave").Rows(0)("BHConfig2") & ",,,", ",")
        BH2 = Split(ds_Table.Tables("TAP_Config_servicLeave").Rows(0)("BHConfig3") & ",,,", ",")
        BH3 = Split(ds_Table.Tables("TAP_Config_servicLeave").Rows(0)("BHConfig4") & ",,,", ",")

        CH = ds_Table.Tables("TAP_Config_servicLeave").Rows(0)("Behave_100Percent") & ""

        ' Absence tiers come as triples (from, to, percent) at indexes 0-2, 3-5, 6-8, 9-11 and
        ' 12-14. The long run of commas keeps every one of those indexes present when the column
        ' is short or empty. ChCKIO uses the same layout for forgotten-card tiers.
        ChAb = Split(ds_Table.Tables("TAP_Config_servicLeave").Rows(0)("Absent_Percent") & ",,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,", ",")
        ChCKIO = Split(ds_Table.Tables("TAP_Config_servicLeave").Rows(0)("Ckinout_Percent") & ",,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,", ",")


        Dim i As Integer

        ' Normalises each tier entry to a numeric string, so blanks become "0" and the later
        ' comparisons with the integer warning count convert cleanly.
        For i = 0 To BH.Length - 1
            BH(i) = Val(BH(i) & "")
        Next
        For i = 0 To BH1.Length - 1
            BH1(i) = Val(BH1(i) & "")
        Next
        For i = 0 To BH2.Length - 1
            BH2(i) = Val(BH2(i) & "")
        Next
        For i = 0 To BH3.Length - 1
            BH3(i) = Val(BH3(i) & "")
        Next


        For Each x As DataRow In ds_Table.Tables("TAM_SETService").Rows
            stM(3) = 0
            stM(1) = 0
            stM(0) = 0
            ' Each person starts again from the shared base amount.
            DMoney = MoneyAll
            Dim Wh As Double

            Wh = 0
            TS = ""
            Dim OK As Integer = 0


            Dim WhAss As Double = 0
            ' yr is the divisor that turns a monthly salary into a daily rate. It is replaced with
            ' 30 when DecServiceProrate is on.
            Dim yr As Integer = LoginTime.D_PM


            ' A positive personal Money_Service acts as a floor: the larger of it and the base
            ' becomes the gross. Without one, a LowBath minimum above the base replaces the base.
            ' Base 1250 with LowBath 1500 gives 1500.
            If Val(x("Money_Service") & " ") > 0 Then

                If DMoney < Val(x("Money_Service") & " ") Then DMoney = Val(x("Money_Service") & " ")

            Else
                If Val(LowBath.Text & "") <> 0 Then
                    If Val(LowBath.Text & "") > MoneyAll Then DMoney = Val(LowBath.Text & "")
                End If

            End If


            ' PP records how much proration removed. KS is the number of days worked when the
            ' person started inside the period, and 0 otherwise.
            Dim PP As Double = 0
            Dim KS As Integer = 0

            If ckprorate = True Then
                If Trim(x("StartDate") & "") <> "" AndAlso x("StartDate").date > CalendarCombo2.Value.Date Then
                    ' An employee who starts after the period end is stored with a zero share, and
                    ' the row is done.
                    Save_Data(x("PersonID"), 0, "", "", "", "")
                    Continue For
                Else
                    If Trim(x("StartDate") & "") <> "" Then
                        ' A start on the first day of the period, or earlier, leaves the full
                        ' amount.
                        If x("StartDate").date > CalendarCombo1.Value.Date And x("StartDate").date <= CalendarCombo2.Value.Date Then
                            Dim K As Integer
                            ' Days are counted inclusively. For a 1-30 period and a start on day
                            ' 21, K = 9 + 1 = 10.
                            K = (DateDiff(DateInterval.Day, CDate(x("StartDate").date), CalendarCombo2.Value.Date) + 1)
                            KS = K
                            ' Continuing the example, 1250 / 30 days * 10 = 416.67 before
                            ' rounding.
                            DMoney = (DMoney / (DateDiff(DateInterval.Day, CalendarCombo1.Value.Date, CalendarCombo2.Value.Date) + 1)) * K

                            PP = MoneyAll - DMoney
                            TS = TS & "เริ่มงานในรอบ " & Format(x("StartDate"), "dd/MM/yy") & " = " & K & " วัน"
                        End If
                    End If
                    Try
                        ds_Table.Tables("Resign").Clear()
                        Reset()
                    Catch ex As Exception
                    End Try
                    ' Looks for a resignation dated inside the period. Only the first returned row
                    ' is used.
                    sqlStr = " Select  Resigndate  FROM  PNT_Resign " & _
                             " Where  ResignStatus=0 and   PersonID=" & x("PersonID") & "" & _
                             " and  ( Resigndate >= '" & ConvertDate(CalendarCombo1.Value.Date) & "'     and Resigndate <= '" & ConvertDate(CalendarCombo2.Value.Date) & "'   )  "
                    da_Table.GetDataset(ds_Table, sqlStr, "Resign", False)
                    If ds_Table.Tables("Resign").Rows.Count > 0 Then
                        Dim K As Integer
                        ' K counts the days from the period start (or the start date inside it) up
                        ' to the resign date, not including that date. A resignation on day 11
                        ' gives K = 10.
                        If KS > 0 Then
                            K = (DateDiff(DateInterval.Day, CDate(x("StartDate").date), CDate(ds_Table.Tables("Resign").Rows(0)("Resigndate"))))
                            ' With a start date inside the period, the already prorated amount is
                            ' rescaled by the days up to resignation out of the KS days from the
                            ' start.
                            DMoney = DMoney / KS * K
                        Else
                            K = (DateDiff(DateInterval.Day, CalendarCombo1.Value.Date, CDate(ds_Table.Tables("Resign").Rows(0)("Resigndate"))))
                            DMoney = (DMoney / (DateDiff(DateInterval.Day, CalendarCombo1.Value.Date, CalendarCombo2.Value.Date) + 1)) * K
                        End If
                        PP = MoneyAll - DMoney
                        TS = TS & "ออกงานในรอบ " & Format(ds_Table.Tables("Resign").Rows(0)("Resigndate"), "dd/MM/yy") & " = " & K & " วัน"
                    End If

                End If

                ' CkDigi is the display format used for every rounded money value in this routine.
                PP = Format(PP, CkDigi)
            End If
            DMoney = Format(DMoney, CkDigi)


            ' The bar only advances while it is below its maximum. The value is the percentage of
            ' rows done, with the employee's name as the label.
            CK(1) = CK(1) + 1

            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                XtraProgressBar1.BarValue = Int(CK(1) / CK(0) * 100)
                XtraProgressBar1.TextBegin = (x("NName") & "... ")
                XtraProgressBar1.BarPerformStep(False)
            End If

            ' Builds twenty columns L1 to L20, each summing LeaveI and LeaveD for one leave type.
            ' They are read back by name in the leave loop below.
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
            Try : ds_Table.Tables("T").Clear() : Reset() : Catch : End Try
            ' Limits the attendance totals to this person and to the period's work days.
            str = "  Where   PNT_Person.PersonID =" & x("PersonID") & " " & _
                  " and   TAM_TimeDay.WorkDay Between '" & ConvertDate(CalendarCombo1.Value) & "' AND '" & ConvertDate(CalendarCombo2.Value) & "' "


            ' Grouped so the SUMs give one row of period totals for the person. Abs and LD feed
            ' absence, CL gives the late minutes and CB the early-leave minutes.
            sqlStr = "Select PNT_Person.PersonID " & sqlStr & _
                      ", sum(Late_TimeIn_Cut) as CL,sum(Beforce_TimeOut_Cut) as CB " & _
                    " , SUM(TAM_TimeDay.C_DayAbs_D) as Abs ,SUM(TAM_TimeDay.TLeaveD) as LD " & _
                    LoginTime.sqlForm & _
                      "  INNER JOIN TAM_SETService ON PNT_Person.PersonID = TAM_SETService.PersonID  " & _
                    " INNER Join TAM_TimeDay ON  PNT_Person.PersonID =  TAM_TimeDay.PersonID " & str & _
                      "  group by PNT_Person.PersonID,PNT_Person.TypeProcessSalary "


            da_Table.GetDataset(ds_Table, sqlStr, "T", False)

            Dim AbsDay As String
            Dim AbsDayAfter As String
            Dim DAbs As Double = 0
            Dim LD As Double = 0
            Dim LDC As Double = 0
            ' L(1) to L(4) are reset for each person, so someone with no attendance rows gets no
            ' deductions from stale values.
            L(1) = 0
            L(2) = 0
            L(3) = 0
            L(4) = 0


            If ds_Table.Tables("T").Rows.Count > 0 Then
                L(1) = Val(ds_Table.Tables("T").Rows(0)("Abs") & "") ' Abs
                L(2) = Val(ds_Table.Tables("T").Rows(0)("LD") & "") ' LD
                L(3) = Val(ds_Table.Tables("T").Rows(0)("CL") & "") ' CL
                L(4) = Val(ds_Table.Tables("T").Rows(0)("CB") & "") ' CB

                DAbs = Val(ds_Table.Tables("T").Rows(0)("Abs") & "")
                ' Monthly ("M") staff convert absence with HP_M and everyone else with HP_D. Leave
                ' totals are converted the same way.
                If x("TypeProcessSalary") = "M" Then
                    If DAbs > 0 Then
                        DAbs = DAbs / LoginTime.HP_M
                    End If
                Else
                    If DAbs > 0 Then
                        DAbs = DAbs / LoginTime.HP_D
                    End If
                End If

                ' Rounded to two places so that tier boundaries compare against a stable value.
                DAbs = Val(Format(DAbs, "0.00") & "")
                ' Only leave types switched on in the config count. For each one, the converted
                ' total above its DayL allowance goes into LDC: a converted 3 against an allowance
                ' of 2 adds 1.
                For kk = 1 To 20

                    If ckLeave(kk) = True Then

                        LD = Val(ds_Table.Tables("T").Rows(0)("L" & kk) & "")

                        If LD > 0 Then
                            If x("TypeProcessSalary") = "M" Then
                                If ((LD / LoginTime.HP_M) >= DayL(kk)) Then LDC += (LD / LoginTime.HP_M) - DayL(kk)
                            Else
                                If ((LD / LoginTime.HP_D) >= DayL(kk)) Then LDC += (LD / LoginTime.HP_D) - DayL(kk)
                            End If

                        End If
                    End If

                Next kk
            End If
            ' Total minutes are shown as hh:mm using integer division: 135 minutes gives "02:15".
            If L(3) > 0 Then
                AbsDay = Format(L(3) \ 60, "00") & ":" & Format(L(3) Mod 60, "00")
            Else
                AbsDay = ""

            End If
            If L(4) > 0 Then
                AbsDayAfter = Format(L(4) \ 60, "00") & ":" & Format(L(4) Mod 60, "00")
            Else
                AbsDayAfter = ""
            End If

            ' วายสาย
            If LSs(1) > 0 And L(3) >= LSs(1) And L(3) <= LSE(1) Then
                Wh = LSD(1)
                TS = TS & ",สาย[" & L(3) & "][" & LSD(1) & "%]"
            End If

            If LSs(2) > 0 And L(3) >= LSs(2) And L(3) <= LSE(2) Then
                Wh = LSD(2)
                TS = TS & ",สาย[" & L(3) & "][" & LSD(2) & "%]"
            End If

            If LSs(3) > 0 And L(3) >= LSs(3) And L(3) <= LSE(3) Then
                Wh = LSD(3)
                TS = TS & ",สาย[" & L(3) & "][" & LSD(3) & "%]"
            End If
            If LSs(4) > 0 And L(3) >= LSs(4) And L(3) <= LSE(4) Then
                Wh = LSD(4)
                TS = TS & ",สาย[" & L(3) & "][" & LSD(4) & "%]"
            End If
            If LSs(5) > 0 And L(3) >= LSs(5) Then
                Wh = LSD(5)
                TS = TS & ",สาย[" & L(3) & "][" & LSD(5) & "%]"
            End If

            Dim WhAb As Double = 0, WhLeave As Double = 0, Wh1 As Double = 0, WhK As Double = 0

            ' The late percentage becomes an amount of the gross. 10% of 1250 gives Wh1 = 125.
            If Val(Wh & "") > 0 Then
                Wh1 = DMoney * (Val(Wh & "") / 100)
            End If
            ' Wh is reused for the warning percentage from here on. The late percentage now lives
            ' only in Wh1.
            Wh = 0
            ' Warnings are checked only when a Behave type list is configured.
            If Behave <> "" Then
                Wh = 0
                j = 0
                Try
                    ds_Table.Tables("CHoliday").Clear()
                Catch : End Try
                ' Any warning in the period whose type is in the CH list sets the warning
                ' deduction to 100%, and the tiered count is skipped.
                sqlStr = "  SELECT PersonID, BehaveDate, BehaveTypeID " & _
                        " FROM  PNT_Behave " & _
                        "    WHERE  ( BehaveTypeID in(" & CH & ")  )  and  BehaveDate  BETWEEN  '" & ConvertDate(CalendarCombo1.Value) & "' AND '" & ConvertDate(CalendarCombo2.Value) & "'" & _
                        "  AND  PersonID = " & x("PersonID")
                da_Table.GetDataset(ds_Table, sqlStr, "CHoliday", False)
                j = ds_Table.Tables("CHoliday").Rows.Count
                If j > 0 Then
                    Wh = 100
                    TS = TS & ",ใบเตือน100%[" & j & "][" & Wh & "%]"
                Else
                    j = 0
                    Try
                        ds_Table.Tables("CHoliday").Clear()
                        Reset()
                    Catch : End Try
                    ' Otherwise the number of warnings of the Behave types is matched against the
                    ' four BH ranges.
                    sqlStr = "  SELECT PersonID, BehaveDate, BehaveTypeID " & _
                            " FROM  PNT_Behave " & _
                            "    WHERE  ( BehaveTypeID in(" & Behave & ")  )  and  BehaveDate  BETWEEN  '" & ConvertDate(CalendarCombo1.Value) & "' AND '" & ConvertDate(CalendarCombo2.Value) & "'" & _
                            "  AND  PersonID = " & x("PersonID")
                    da_Table.GetDataset(ds_Table, sqlStr, "CHoliday", False)
                    j = ds_Table.Tables("CHoliday").Rows.Count
                    If j > 0 Then
                        ' The BH tiers add rather than replace. Overlapping ranges such as 1-3 at
                        ' 10% and 2-5 at 20% give 30% for two warnings.
                        If j >= BH(0) And j <= BH(1) Then
                            Wh += Val(BH(2) & "")
                            TS = TS & ",ใบเตือน[" & j & "][" & Val(BH(2) & "") & "%]"
                        End If
                        If j >= BH1(0) And j <= BH1(1) Then
                            Wh += Val(BH1(2) & "")
                            TS = TS & ",ใบเตือน[" & j & "][" & Val(BH1(2) & "") & "%]"
                        End If
                        If j >= BH2(0) And j <= BH2(1) Then
                            Wh += Val(BH2(2) & "")
                            TS = TS & ",ใบเตือน[" & j & "][" & Val(BH2(2) & "") & "%]"
                        End If
                        If j >= BH3(0) And j <= BH3(1) Then
                            Wh += Val(BH3(2) & "")
                            TS = TS & ",ใบเตือน[" & j & "][" & Val(BH3(2) & "") & "%]"
                        End If
                    End If
                End If

            End If
            ' Warning deduction as a share of the gross. 100% equals the whole gross, and the cap
            ' further down keeps the total from going over it.
            WhAss = DMoney * (Wh / 100)
            '=====================คำนวณ สาย ออกก่อน ลา ขาด

            Dim MoneyService As Double = 0
            ' Base for the per-minute and per-day rates below: the salary by default.
            MoneyService = Val(x("Salary") & "")

            ' With DecServiceProrate, the rates are based on the service share instead. Monthly
            ' staff use it whole with yr = 30, and others use a thirtieth of it as the daily
            ' figure.
            If DecServiceProrate = True Then
                yr = 30
                If (x("TypeProcessSalary") & "") = "M" Then
                    MoneyService = DMoney
                Else
                    MoneyService = DMoney / yr
                End If
            End If


            ' A zero gross skips all deductions. stM(0) and stM(1) then stay "0", so the row is
            ' saved with 0 and OK = 0.
            If DMoney > 0 Then


                ' Per-minute late charging, used instead of the percentage tiers. Wh1 is replaced,
                ' not added to.
                If ds_Table.Tables("TAP_Config_servicLeave").Rows(0)("cklateover") = True Then
                    ' At 10 or more minutes, the cklateover1 allowance is subtracted and the rest
                    ' is charged. 30 minutes with a 10-minute allowance charges 20 minutes at
                    ' salary / yr / HP_M for monthly staff.
                    If L(3) >= 10 Then
                        L(3) = L(3) - Val(ds_Table.Tables("TAP_Config_servicLeave").Rows(0)("cklateover1") & "")
                        If L(3) < 0 Then L(3) = 0
                        If (x("TypeProcessSalary") & "") = "M" Then
                            Wh1 = L(3) * (MoneyService / yr / LoginTime.HP_M)
                        Else
                            Wh1 = L(3) * (MoneyService / LoginTime.HP_D)
                        End If

                        Wh1 = Format(Wh1, CkDigi)
                        TS = TS & ",สาย[" & L(3) & "][" & Wh1 & "]"
                    End If
                End If

                ' Early-leave minutes are charged the same way, with ckBeforceover1 as the free
                ' allowance. The same value is reused after the loop as a money threshold.
                If ds_Table.Tables("TAP_Config_servicLeave").Rows(0)("ckBeforceover") = True Then


                    If L(4) > 0 Then
                        L(4) = L(4) - Val(ds_Table.Tables("TAP_Config_servicLeave").Rows(0)("ckBeforceover1") & "")
                        If L(4) < 0 Then L(4) = 0
                        If (x("TypeProcessSalary") & "") = "M" Then
                            WhK = L(4) * (MoneyService / yr / LoginTime.HP_M)
                        Else
                            WhK += L(4) * (MoneyService / LoginTime.HP_D)
                        End If


                        WhK = Format(WhK, CkDigi)
                        TS = TS & ",ออกก่อน[" & L(4) & "][" & WhK & "]"
                    End If
                End If


                ' With ckAbsLeaveLORBETORSalary set, absence and excess leave are charged
                ' proportionally. Otherwise, absence (when ckabs1 is set) or any excess leave
                ' zeroes the share.
                If ds_Table.Tables("TAP_Config_servicLeave").Rows(0)("ckAbsLeaveLORBETORSalary") = True Then


                    ' Only the absence tiers with a positive start are checked, except the first,
                    ' which is always tested. A later matching tier replaces WhAb rather than
                    ' adding to it.
                    If DAbs > 0 Then


                        If (DAbs >= Val(ChAb(0) & "") And DAbs <= Val(ChAb(1) & "")) Then
                            WhAb = (Val(ChAb(2) & "") / 100)
                            WhAb = DMoney * WhAb

                            TS = TS & ",ขาดงาน[" & WhAb & "][" & Val(ChAb(2) & "") & "%]"
                        End If
                        If Val(ChAb(3) & "") > 0 Then
                            If (DAbs >= Val(ChAb(3) & "") And DAbs <= Val(ChAb(4) & "")) Then
                                WhAb = (Val(ChAb(5) & "") / 100)
                                WhAb = DMoney * WhAb

                                TS = TS & ",ขาดงาน[" & WhAb & "][" & Val(ChAb(5) & "") & "%]"
                            End If
                        End If
                        If Val(ChAb(6) & "") > 0 Then
                            If (DAbs >= Val(ChAb(6) & "") And DAbs <= Val(ChAb(7) & "")) Then
                                WhAb = (Val(ChAb(8) & "") / 100)
                                WhAb = DMoney * WhAb

                                TS = TS & ",ขาดงาน[" & WhAb & "][" & Val(ChAb(8) & "") & "%]"
                            End If
                        End If
                        If Val(ChAb(9) & "") > 0 Then
                            If (DAbs >= Val(ChAb(9) & "") And DAbs <= Val(ChAb(10) & "")) Then
                                WhAb = (Val(ChAb(11) & "") / 100)
                                WhAb = DMoney * WhAb

                                TS = TS & ",ขาดงาน[" & WhAb & "][" & Val(ChAb(11) & "") & "%]"
                            End If
                        End If
                        If Val(ChAb(12) & "") > 0 Then
                            If (DAbs >= Val(ChAb(12) & "") And DAbs <= Val(ChAb(13) & "")) Then
                                WhAb = (Val(ChAb(14) & "") / 100)
                                WhAb = DMoney * WhAb
                                TS = TS & ",ขาดงาน[" & WhAb & "][" & Val(ChAb(14) & "") & "%]"
                            End If
                        End If

                    End If
                    ' Excess leave days are charged at the daily rate: salary / yr for monthly
                    ' staff, and the base itself otherwise.
                    If LDC > 0 Then
                        If (x("TypeProcessSalary") & "") = "M" Then
                            WhLeave = LDC * (MoneyService / yr)
                        Else
                            WhLeave = LDC * MoneyService
                        End If
                        WhLeave = Format(WhLeave, CkDigi)
                        TS = TS & ",ลา[" & LDC & "][" & WhLeave & "]"
                    End If


                Else
                    ' Without proportional charging, the whole share is lost to any absence (if
                    ' ckabs1 is set) or to any leave beyond the allowances. All the amounts below
                    ' then work from 0.
                    If ds_Table.Tables("TAP_Config_servicLeave").Rows(0)("ckabs1") = True Then
                        If DAbs > 0 Then

                            DMoney = 0
                        End If
                    End If
                    If LDC > 0 Then

                        DMoney = 0
                    End If
                End If

                '=====================วายสาย  ขาดงาน ,,,ลา ,ออกก่อน
                Dim KP As Double = 0

                Dim Wp As Double = 0
                Try
                    ds_Table.Tables("ckLeave").Clear()
                Catch ex As Exception
                End Try
                ' Counts this person's time-card records in the period that are not deleted and
                ' have a status flagged CkService. ID_Card is joined to PersonCardID.
                sqlStr = ""
                sqlStr += "  and   TAP_TimeInOut.StatusDel=0 "
                sqlStr += "  and TAM_StatusInout.CkService=1 and (TAP_TimeInOut.DateI between '" & ConvertDate(CalendarCombo1.Value) & "' and '" & ConvertDate(CalendarCombo2.Value) & "') "
                sqlStr = " SELECT  TAM_StatusInout.CkService " & _
                         "FROM   TAM_StatusInout INNER JOIN TAP_TimeInOut ON  TAM_StatusInout.ID_SInout =  TAP_TimeInOut.ID_SInOut  " & _
                         " INNER JOIN   PNT_Person ON TAP_TimeInOut.ID_Card = PNT_Person.PersonCardID  " & _
                         " Where PNT_Person.Personid=" & x("PersonID") & sqlStr

                da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
                Wp = ds_Table.Tables("ckLeave").Rows.Count
                If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                    ' Five count ranges, each giving a percentage of the current DMoney. A later
                    ' matching range replaces KP rather than adding to it.
                    If Wp >= Val(ChCKIO(0) & "") And Wp <= Val(ChCKIO(1) & "") Then
                        KP = ((Val(ChCKIO(2) & ""))) / 100
                        KP = DMoney * KP
                        TS = TS & ",เพิ่มการลืมบัตร [" & ds_Table.Tables("ckLeave").Rows.Count & "=" & Val(ChCKIO(2) & "") & "%]"
                    End If
                    If Wp >= Val(ChCKIO(3) & "") And Wp <= Val(ChCKIO(4) & "") Then
                        KP = ((Val(ChCKIO(5) & ""))) / 100
                        KP = DMoney * KP
                        TS = TS & ",เพิ่มการลืมบัตร [" & ds_Table.Tables("ckLeave").Rows.Count & "=" & Val(ChCKIO(5) & "") & "%]"
                    End If
                    If Wp >= Val(ChCKIO(6) & "") And Wp <= Val(ChCKIO(7) & "") Then
                        KP = ((Val(ChCKIO(8) & ""))) / 100
                        KP = DMoney * KP
                        TS = TS & ",เพิ่มการลืมบัตร [" & ds_Table.Tables("ckLeave").Rows.Count & "=" & Val(ChCKIO(8) & "") & "%]"
                    End If
                    If Wp >= Val(ChCKIO(9) & "") And Wp <= Val(ChCKIO(10) & "") Then
                        KP = ((Val(ChCKIO(11) & ""))) / 100
                        KP = DMoney * KP
                        TS = TS & ",เพิ่มการลืมบัตร [" & ds_Table.Tables("ckLeave").Rows.Count & "=" & Val(ChCKIO(11) & "") & "%]"
                    End If
                    If Wp >= Val(ChCKIO(12) & "") And Wp <= Val(ChCKIO(13) & "") Then
                        KP = ((Val(ChCKIO(14) & ""))) / 100
                        KP = DMoney * KP
                        TS = TS & ",เพิ่มการลืมบัตร [" & ds_Table.Tables("ckLeave").Rows.Count & "=" & Val(ChCKIO(14) & "") & "%]"
                    End If
                End If

                ' stM(0) is the gross after any zeroing above.
                stM(0) = DMoney
                ' All deductions are summed: absence, leave, late, early leave, warnings and
                ' forgotten cards.
                stM(1) = WhAb + WhLeave + Wh1 + WhK + WhAss + KP

                ' Deductions are capped at the gross, so the net never goes below zero. Gross 1250
                ' with deductions of 1400 gives a net of 0.
                If Val(stM(1) & "") >= Val(stM(0)) Then stM(1) = Val(stM(0) & "")

                DMoney = Format((stM(0) - Val(stM(1))), CkDigi)
            End If
            ' OK marks a person paid in full: positive net and nothing deducted.
            If DMoney = stM(0) And DMoney > 0 Then
                OK = 1
            Else
                OK = 0
            End If
            ' Wh here is the warning percentage only. The late percentage went into Wh1 and is
            ' already included in stM(1).
            Save_Data2(x("PersonID"), DMoney, DAbs, LDC, AbsDay, AbsDayAfter, Wh & "", stM(1), stM(0) & "  (" & stM(2) & ")", TS, OK)


        Next
        ' Any failure in the totals or the redistribution is swallowed by the outer Try, and the
        ' run continues to the ckBeforceover step.
        Try
            DMoney = 0
            Try
                ds_Table.Tables("D").Clear()
                Reset()
            Catch : End Try
            ' Reads back the saved TMP_Service rows for the selected year and month that are not
            ' paid in full, limited to active employees of this company.
            str = "  Where   (     ckpaymoneyFull = 0 and  TMP_Service.Y_Service='" & ccmYear.Value.Year & _
                  "' and TMP_Service.M_Service='" & mccMonth.Value & _
                  "') and (PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1 and PNT_Person.CompanyID=" & LoginTime.ID_Company & ")"
            sqlStr = "Select Sum(cast(TMP_Service.DedecPer1 as float)) as D " & LoginTime.sqlForm & _
                     "  INNER JOIN TMP_Service ON PNT_Person.PersonID = TMP_Service.PersonID " & str & _
                     "  "
            da_Table.GetDataset(ds_Table, sqlStr, "D", False)

            ' The summed DedecPer1 of those rows is shown in TextBox5 and is the amount
            ' redistributed below.
            DMoney = Val(ds_Table.Tables("D").Rows(0)("D") & "")
            TextBox5.Text = DMoney

            ' When ckLORBETOR is set, the total deducted from members not paid in full is shared
            ' equally among full-paid members and added to their Money_Service. For example, 900
            ' over 3 people adds 300 each. Note_ records the old and new amounts.
            If ds_Table.Tables("TAP_Config_servicLeave").Rows(0)("ckLORBETOR") = True Then

                Try
                    ds_Table.Tables("D").Clear()

                    Reset()
                Catch : End Try
                str = "  Where   (     ckpaymoneyFull = 1 and  TMP_Service.Y_Service='" & ccmYear.Value.Year & _
                      "' and TMP_Service.M_Service='" & mccMonth.Value & _
                      "') and (PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1 and PNT_Person.CompanyID=" & LoginTime.ID_Company & ")"
                ' Counts the full-paid rows that will share the total.
                sqlStr = "Select Count (TMP_Service.Personid )  as D " & LoginTime.sqlForm & _
                         "  INNER JOIN TMP_Service ON PNT_Person.PersonID = TMP_Service.PersonID " & str & _
                         "  "
                da_Table.GetDataset(ds_Table, sqlStr, "D", False)

                ' The per-person addition is rounded with CkDigi before it is written into the SQL
                ' text.
                DMoney = Format(DMoney / Val(ds_Table.Tables("D").Rows(0)("D") & ""), CkDigi)
                cExecute = New connExecute("")
                Try
                    str = "  Where   (     ckpaymoneyFull =1 and  TMP_Service.Y_Service='" & ccmYear.Value.Year & _
                          "' and TMP_Service.M_Service='" & mccMonth.Value & _
                          "') and (PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1 and PNT_Person.CompanyID=" & LoginTime.ID_Company & ")"

                    ' One UPDATE through the person join writes Note_ as "old+add =new" and raises
                    ' Money_Service by the same amount.
                    cmdsqlStr = "update  TMP_Service set    TMP_Service.Note_= convert(nvarchar ,  TMP_Service.Money_Service)  + '+" & DMoney & " =' + convert(nvarchar ,  TMP_Service.Money_Service + " & DMoney & " )  , TMP_Service.Money_Service = TMP_Service.Money_Service + " & DMoney & LoginTime.sqlForm & _
                     "  INNER JOIN TMP_Service ON PNT_Person.PersonID = TMP_Service.PersonID " & str & _
                     "  "

                    ' Each update runs in its own transaction and is rolled back if any step
                    ' throws.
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
        Catch : End Try
        ' Uses ckBeforceover1 as a money threshold on every saved row for the month. MoneySos
        ' records the amount taken and Money_Service keeps the remainder.
        If ds_Table.Tables("TAP_Config_servicLeave").Rows(0)("ckBeforceover") = True Then

            DMoney = Val(ds_Table.Tables("TAP_Config_servicLeave").Rows(0)("ckBeforceover1") & "")
            cExecute = New connExecute("")
            Try

                ' Rows at or below the threshold give up everything. With a threshold of 100, a
                ' row of 80 gets MoneySos 80 and Money_Service 0.
                str = "  Where   (   Money_Service <= " & Val(DMoney) & " and  TMP_Service.Y_Service='" & ccmYear.Value.Year & _
                      "' and TMP_Service.M_Service='" & mccMonth.Value & _
                      "') and (PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1 and PNT_Person.CompanyID=" & LoginTime.ID_Company & ")"
                ' This update runs before the larger-row update, so rows are zeroed first. If the
                ' order were reversed, a row reduced below the threshold could then be caught
                ' again here.
                cmdsqlStr = "update  TMP_Service set TMP_Service.MoneySos = TMP_Service.Money_Service , TMP_Service.Money_Service = 0   " & LoginTime.sqlForm & _
                 "  INNER JOIN TMP_Service ON PNT_Person.PersonID = TMP_Service.PersonID " & str & _
                 "  "


                cExecute.BeginTransaction()
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception

                cExecute.Rollback()
            End Try


            Try
                ' Rows above the threshold lose exactly the threshold. With 100, a row of 500 gets
                ' MoneySos 100 and Money_Service 400, stored as numeric(18,2).
                str = "  Where   (   Money_Service > " & Val(DMoney) & " and  TMP_Service.Y_Service='" & ccmYear.Value.Year & _
                      "' and TMP_Service.M_Service='" & mccMonth.Value & _
                      "') and (PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1 and PNT_Person.CompanyID=" & LoginTime.ID_Company & ")"
                cmdsqlStr = "update  TMP_Service set TMP_Service.MoneySos = " & Val(DMoney) & _
                    " , TMP_Service.Money_Service =   CONVERT (numeric(18,2), TMP_Service.Money_Service  - " & Val(DMoney) & ")  " & LoginTime.sqlForm & _
                 "  INNER JOIN TMP_Service ON PNT_Person.PersonID = TMP_Service.PersonID " & str & _
                 "  "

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

        ' The completion message is shown even when one of the updates above was rolled back.
        MessageBox.Show(TMsg.เสร็จเรียบร้อย)
    End Sub


End Class
