' Works out each employee's service-charge share for the period from CalendarCombo1 to
' CalendarCombo2, writes it through Save_Data2, and then tops up some of the saved TMP_Service
' rows. The method first loads the company's rule row from TAP_Config_servicLeave. It then selects
' the chosen employees and, for each one, applies any hire or resign proration. Next it sums that
' employee's lateness, early leave, absence and leave from TAM_TimeDay and counts their behaviour
' records. From these it derives money and percentage deductions from a gross amount. The Tables
' and Reset calls reuse the shared ds_Table, da_Table, sqlStr and L members, so each query clears
' its named table before refilling it.
#Region "Imports"
Imports System.Data.SqlClient
Imports Janus.Windows.GridEX
Imports Janus.Windows.GridEX.EditControls
Imports System.Math
#End Region

Partial Public Class frmCalService
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads its inputs from the form: the filter radio buttons, the period calendars, TextBox1,
    ''' RadioButton1, LowBath, ckprorate, ccmYear and mccMonth. It returns early when a group filter
    ''' is blank or when no rule row exists for the company.
    ''' </summary>
    Public Sub CalServiceHotel_TelveLixHotel()


        Dim hdName As String
        Dim SLeave() As Boolean
        Dim DayLeave() As Double
        Dim LateS() As Integer, LateE() As Integer, LateD() As Integer
        Dim Chk_Service As Boolean

        Dim strConfigBH As String, strConfigBH1() As String, strConfigBH2() As String, strConfigBH3() As String, strConfigBH4() As String
        Dim z As Integer
        Dim WorkDayStart As Integer, WorkDayEnd As Integer

        Dim ws As Double, WorkDayFix As Double, Regiter1 As Double, Regiter2 As Double, year As Integer
        Dim rowP As DataRow
        Dim efTax As Integer
        Dim late_work_Money As Double, Leave_Money As Double, LateBeforce_work_Day As Double
        Dim cL As Double, ckP As Double, LaterS As Double
        Dim SumLater As Double, group As Integer, Service_Money As Double, BeforeceD As Double
        ' Count(0) holds the number of selected rows and Count(1) the rows done so far, and
        ' together they drive the progress bar.
        Dim Count(2) As Long, Notes As String, ck As Integer
        Dim work_dayM As Double, work_dayaw As Double, workdayC As Double, cBeforce As Double, cLate As String, cBefore As String
        ' data(0) is the gross share, data(1) the total deduction and data(2) the per-person
        ' amount as text, which is shown beside the gross when saving.
        Dim data(3) As String, ChkP As Double, i As Integer, dm1 As Double, days As Integer, bath1 As Double
        ' Only indexes 1 to 20 and 1 to 5 are filled and read, so element 0 of each array stays
        ' unused.
        ReDim SLeave(20)
        ReDim DayLeave(20)
        ReDim LateS(5)
        ReDim LateE(5)
        ReDim LateD(5)

        DecServiceProrate = False
        Try
            ' On the first run the named table is not yet in ds_Table, so Tables returns Nothing
            ' and Clear throws, and the empty Catch ignores that.
            ds_Table.Tables("TAP_Config_servicLeave").Clear()
        Catch ex As Exception

        End Try

        sqlStr = "Select * from TAP_Config_servicLeave Where id_Company=" & LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, sqlStr, "TAP_Config_servicLeave", False)
        If ds_Table.Tables("TAP_Config_servicLeave").Rows.Count > 0 Then
            ' Loads, for leave types 1 to 20, a flag saying whether the type counts and the number
            ' of days allowed before it counts. A null DayL value becomes 0 through & "" and Val.
            For i = 1 To 20
                SLeave(i) = ds_Table.Tables("TAP_Config_servicLeave").Rows(0)("L" & i)
                DayLeave(i) = Val(ds_Table.Tables("TAP_Config_servicLeave").Rows(0)("DayL" & i) & "")
            Next
        End If
        If ds_Table.Tables("TAP_Config_servicLeave").Rows.Count > 0 Then
            ' Loads five lateness tiers: the start and end of a range compared with the late
            ' total, and a percentage to deduct.
            For i = 1 To 5
                LateS(i) = Val(ds_Table.Tables("TAP_Config_servicLeave").Rows(0)("Late" & i & "S") & "")
                LateE(i) = Val(ds_Table.Tables("TAP_Config_servicLeave").Rows(0)("Late" & i & "E") & "")
                LateD(i) = Val(ds_Table.Tables("TAP_Config_servicLeave").Rows(0)("Late" & i & "D") & "")
            Next
        End If
        Try
            ' The Try covers a missing rule row or an unreadable column, and either case falls
            ' back to no proration of the deduction base.
            DecServiceProrate = ds_Table.Tables("TAP_Config_servicLeave").Rows(0)("DecServiceProrate")
        Catch ex As Exception
            DecServiceProrate = False
        End Try

        Try
            ds_Table.Tables("TAM_SETService").Clear()
            Reset()
        Catch ex As Exception

        End Try


        ' hdName becomes an extra WHERE condition. It is empty for all employees, and if the group
        ' value is not above zero no condition is added either.
        If rdb_All.Checked = True Then
            hdName = ""
        End If
        If rdb_Cm1.Checked = True Then
            If Trim("" & mcc_SelectGroup.Value) = "" Then Exit Sub
            If mcc_SelectGroup.Value > 0 Then
                ' The selected group number picks the column, so a value of 2 filters on
                ' PNT_Person.Cmb2ID between the start and end values.
                hdName = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val("" & mccS_Cm1.Value) & " and " & Val("" & mccE_Cm1.Value) & ") "
            End If
        End If
        If rdb_IDEmp.Checked = True Then
            ' Apostrophes are doubled so that an employee code containing one stays inside its SQL
            ' string literal.
            hdName = " and (PNT_Person.PersonCode between '" & Replace(Trim("" & mccS_Emp.Text), "'", "''") & "' and '" & Replace(Trim("" & mccE_Emp.Text), "'", "''") & "') "
        End If
        ' Active, non-deleted staff of the logged-in company are always required, whatever filter
        ' was chosen.
        hdName = "  Where " & _
                "   (PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1 and PNT_Person.CompanyID=" & LoginTime.ID_Company & ")  " & hdName

        sqlStr = LoginTime.sqlPersonName & _
                " ,PNT_Person.Salary,PNT_Person.TypeProcessSalary,PNT_Person.StartDate" & _
                " ,TAM_SETService.*  ,1 as ck1 " & LoginTime.sqlForm & _
                "  INNER JOIN TAM_SETService ON PNT_Person.PersonID = TAM_SETService.PersonID " & hdName & _
                "  Order by PNT_Person.PersonCode "


        ' The inner join keeps only employees that have a TAM_SETService row, giving one row per
        ' employee ordered by code.
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_SETService", False)
        Dim SumM As Double
        ' With RadioButton1, TextBox1 is a total shared equally, so 10000 over 4 rows gives
        ' 2500.00. Otherwise TextBox1 is already the amount per person.
        If RadioButton1.Checked = True Then
            SumM = 0
            If ds_Table.Tables("TAM_SETService").Rows.Count > 0 Then dm1 = Format(Val(TextBox1.Text) / ds_Table.Tables("TAM_SETService").Rows.Count, "##.00")
        Else
            dm1 = Val(TextBox1.Text)
        End If


        data(2) = dm1 & ""
        ' Without a rule row nothing is saved or deleted, because the exit comes before Save_M and
        ' Del_Data.
        If ds_Table.Tables("TAP_Config_servicLeave").Rows.Count = 0 Then Exit Sub
        Save_M(ds_Table.Tables("TAM_SETService").Rows.Count, dm1)
        Count(0) = 0 : Count(1) = 0 : Count(2) = 0
        XtraProgressBar1.BarValue = 0
        Count(0) = ds_Table.Tables("TAM_SETService").Rows.Count
        bath1 = dm1
        Del_Data()
        strConfigBH = ds_Table.Tables("TAP_Config_servicLeave").Rows(0)("BHConfig") & ""
        ' Appending ",,," ensures indexes 0 to 2 exist even for an empty column. Index 0 and 1 are
        ' later used as the low and high warning counts and index 2 as the percentage, and Val
        ' turns blanks into "0".
        strConfigBH1 = Split(ds_Table.Tables("TAP_Config_servicLeave").Rows(0)("BHConfig1") & ",,,", ",")
        strConfigBH2 = Split(ds_Table.Tables("TAP_Config_servicLeave").Rows(0)("BHConfig2") & ",,,", ",")
        strConfigBH3 = Split(ds_Table.Tables("TAP_Config_servicLeave").Rows(0)("BHConfig3") & ",,,", ",")
        strConfigBH4 = Split(ds_Table.Tables("TAP_Config_servicLeave").Rows(0)("BHConfig4") & ",,,", ",")
        For z = 0 To strConfigBH1.Length - 1
            strConfigBH1(z) = Val(strConfigBH1(z) & "")
        Next
        For z = 0 To strConfigBH2.Length - 1
            strConfigBH2(z) = Val(strConfigBH2(z) & "")
        Next
        For z = 0 To strConfigBH3.Length - 1
            strConfigBH3(z) = Val(strConfigBH3(z) & "")
        Next
        For z = 0 To strConfigBH4.Length - 1
            strConfigBH4(z) = Val(strConfigBH4(z) & "")
        Next

        ' Each pass resets the per-employee values, so nothing from the previous employee carries
        ' over except the shared tables.
        For Each rowP In ds_Table.Tables("TAM_SETService").Rows

            data(3) = 0
            data(1) = 0
            data(0) = 0
            bath1 = dm1
            ' days starts at 30 and is the divisor for both proration and the daily rate, unless
            ' hire or resign dates shorten it.
            LaterS = 0 : Notes = "" : i = 0 : ckP = 0 : days = 30
            ' The employee's own Money_Service acts as a floor, so dm1 2500 with Money_Service
            ' 3000 gives 3000. With no own amount, a LowBath of 2800 raises 2500 to 2800.
            If Val(rowP("Money_Service") & " ") > 0 Then
                If bath1 < Val(rowP("Money_Service") & " ") Then bath1 = Val(rowP("Money_Service") & " ")
            Else
                If Val(LowBath.Text & "") <> 0 Then
                    If Val(LowBath.Text & "") > dm1 Then bath1 = Val(LowBath.Text & "")
                End If
            End If

            ws = 0
            If ckprorate = True Then
                ' Someone hired after the period end is saved with zero and skips every
                ' calculation below.
                If Trim("" & rowP("StartDate")) <> "" AndAlso rowP("StartDate").date > CalendarCombo2.Value.Date Then
                    Save_Data(rowP("PersonID"), 0, "", "", "", "")
                    Continue For
                Else
                    If Trim("" & rowP("StartDate")) <> "" Then
                        If rowP("StartDate").date > CalendarCombo1.Value.Date And rowP("StartDate").date <= CalendarCombo2.Value.Date Then
                            ' The count includes both ends, so a start on the 21st with the period
                            ' ending on the 30th gives 10 days, and 3000 / 30 * 10 = 1000.
                            Dim startDays As Integer = DateDiff(DateInterval.Day, rowP("StartDate").date, CalendarCombo2.Value.Date) + 1
                            bath1 = bath1 / days * startDays
                            ws = dm1 - bath1
                            Notes = Notes & "เริ่มงานในรอบ " & Format(rowP("StartDate"), "dd/MM/yy") & " = " & startDays & " วัน"
                            days = startDays
                        End If
                    End If

                    Try
                        ds_Table.Tables("Resign").Clear()
                        Reset()
                    Catch ex As Exception

                    End Try

                    sqlStr = " Select  Resigndate " & _
                             " FROM  PNT_Resign " & _
                             " Where  ResignStatus=0 and   PersonID=" & rowP("PersonID") & "" & _
                             " and  ( Resigndate >= '" & M_Num.ConvertDate(CalendarCombo1.Value.Date) & "' " & _
                             "    and Resigndate <= '" & M_Num.ConvertDate(CalendarCombo2.Value.Date) & "'   )  "
                    ' Only resignations with ResignStatus 0 whose date falls inside the period
                    ' trigger proration.
                    da_Table.GetDataset(ds_Table, sqlStr, "Resign", False)
                    If ds_Table.Tables("Resign").Rows.Count > 0 Then
                        ' Counts from period start, or from the start date if the employee was
                        ' hired in this period, up to the resign date, not inclusive: a
                        ' resignation on the 11th gives 10. The division uses the current days,
                        ' which is already startDays if the employee was hired in this period.
                        Dim resignFrom As Date = CalendarCombo1.Value.Date
                        If Trim("" & rowP("StartDate")) <> "" AndAlso rowP("StartDate").date > resignFrom Then resignFrom = rowP("StartDate").date
                        Dim resignDays As Integer = DateDiff(DateInterval.Day, resignFrom, ds_Table.Tables("Resign").Rows(0)("Resigndate"))
                        bath1 = bath1 / days * resignDays
                        ws += dm1 - bath1
                        Notes = Notes & "ออกงานในรอบ " & Format(ds_Table.Tables("Resign").Rows(0)("Resigndate"), "dd/MM/yy") & " = " & resignDays & " วัน"
                        days = resignDays
                    End If
                End If
                ' Format returns text in the CkDigi pattern, and assigning it to the Double
                ' converts it back, which rounds the value.
                ws = Format(ws, CkDigi)
            End If

            bath1 = Format(bath1, CkDigi)


            Count(1) = Count(1) + 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                ' Shows the share of rows processed as a percentage, for example 3 of 12 gives 25.
                XtraProgressBar1.BarValue = Int((Count(1) / Count(0)) * 100)
                XtraProgressBar1.TextBegin = rowP("NName") & "... "
                XtraProgressBar1.BarPerformStep(False)
            End If
            ' Builds twenty sums aliased L1 to L20, so the alias number matches the SLeave and
            ' DayLeave index used below.
            sqlStr = " , sum(LeaveD1) as L1 "
            sqlStr = sqlStr & ", sum(LeaveD2) as L2 "
            sqlStr = sqlStr & ", sum(LeaveD3) as L3 "
            sqlStr = sqlStr & ", sum(LeaveD4) as L4 "
            sqlStr = sqlStr & ", sum(LeaveD5) as L5 "
            sqlStr = sqlStr & ", sum(LeaveD6) as L6 "
            sqlStr = sqlStr & ", sum(LeaveD7) as L7 "
            sqlStr = sqlStr & ", sum(LeaveD8) as L8 "
            sqlStr = sqlStr & ", sum(LeaveD9) as L9 "
            sqlStr = sqlStr & ", sum(LeaveD10) as L10 "
            sqlStr = sqlStr & ", sum(LeaveD11) as L11 "
            sqlStr = sqlStr & ", sum(LeaveD12) as L12 "
            sqlStr = sqlStr & ", sum(LeaveD13) as L13 "
            sqlStr = sqlStr & ", sum(LeaveD14) as L14 "
            sqlStr = sqlStr & ", sum(LeaveD15) as L15 "
            sqlStr = sqlStr & ", sum(LeaveD16) as L16 "
            sqlStr = sqlStr & ", sum(LeaveD17) as L17 "
            sqlStr = sqlStr & ", sum(LeaveD18) as L18 "
            sqlStr = sqlStr & ", sum(LeaveD19) as L19 "
            sqlStr = sqlStr & ", sum(LeaveD20) as L20 "
            Try
                ds_Table.Tables("T").Clear()
                Reset()
            Catch ex As Exception

            End Try

            hdName = "  Where " & _
                         "  PNT_Person.PersonID =" & rowP("PersonID") & " " & _
                         " and   TAM_TimeDay.WorkDay Between '" & M_Num.ConvertDate(CalendarCombo1.Value) & "' AND '" & M_Num.ConvertDate(CalendarCombo2.Value) & "' "

            ' One aggregated row per employee for the period. With no TAM_TimeDay rows none comes
            ' back, and all counters stay at zero.
            sqlStr = "Select PNT_Person.PersonID " & sqlStr & _
                    ", sum(Late_TimeIn) as CL,sum(Beforce_TimeOut) as CB  " & _
                    ", SUM(TAM_TimeDay.C_DayAbs_D) as Abs " & _
                    ",SUM(TAM_TimeDay.TLeaveD) as LD " & LoginTime.sqlForm & _
                    "  INNER JOIN TAM_SETService ON PNT_Person.PersonID = TAM_SETService.PersonID  " & _
                    " INNER Join TAM_TimeDay ON  PNT_Person.PersonID =  TAM_TimeDay.PersonID " & hdName & _
                    "  group by PNT_Person.PersonID,PNT_Person.TypeProcessSalary "


            da_Table.GetDataset(ds_Table, sqlStr, "T", False)
            work_dayM = 0 : cL = 0 : SumM = 0
            ' Slots 1 to 4 of the shared L array hold the absence sum, the leave sum, the late
            ' total and the early-leave total for this employee.
            L(1) = 0 : L(2) = 0 : L(3) = 0 : L(4) = 0
            If ds_Table.Tables("T").Rows.Count > 0 Then
                L(1) = Val(ds_Table.Tables("T").Rows(0)("Abs") & "")
                L(2) = Val(ds_Table.Tables("T").Rows(0)("LD") & "")

                L(3) = Val(ds_Table.Tables("T").Rows(0)("CL") & "")
                L(4) = Val(ds_Table.Tables("T").Rows(0)("CB") & "")
                ' The absence sum is divided by HP_M for salary type M and by HP_D otherwise, then
                ' rounded to two decimals. For example, 16 over 8 gives 2.
                work_dayM = Val(ds_Table.Tables("T").Rows(0)("Abs") & "")
                If rowP("TypeProcessSalary") = "M" Then
                    If work_dayM > 0 Then work_dayM = work_dayM / LoginTime.HP_M
                Else
                    If work_dayM > 0 Then work_dayM = work_dayM / LoginTime.HP_D
                End If
                work_dayM = Val(Format(work_dayM, "0.00") & "")

                ' Only enabled leave types add, and only the amount above their allowance. For
                ' example, 24 over HP_M 8 is 3 against an allowance of 1, which adds 2 to SumM.
                For year = 1 To 20
                    If SLeave(year) = True Then
                        cL = Val(ds_Table.Tables("T").Rows(0)("L" & year) & "")
                        If cL > 0 Then
                            If rowP("TypeProcessSalary") = "M" Then
                                If (cL / LoginTime.HP_M) >= DayLeave(year) Then SumM = SumM + ((cL / LoginTime.HP_M) - DayLeave(year))
                            Else
                                If (cL / LoginTime.HP_D) >= DayLeave(year) Then SumM = SumM + ((cL / LoginTime.HP_D) - DayLeave(year))
                            End If
                        End If
                    End If
                Next
            End If
            If L(3) > 0 Then
                ' Integer division and Mod turn the total into hh:mm text, so 135 becomes "02:15".
                cLate = Format(L(3) \ 60, "00") & ":" & Format(L(3) Mod 60, "00")
            Else
                cLate = ""
            End If

            If L(4) > 0 Then
                cBefore = Format(L(4) \ 60, "00") & ":" & Format(L(4) Mod 60, "00")
            Else
                cBefore = ""
            End If

            ' A tier with a start of 0 is off. Every matching tier adds a note, but each match
            ' overwrites LaterS, so the last matching tier sets the percentage.
            If LateS(1) > 0 And (L(3) >= LateS(1) And L(3) <= LateE(1)) Then
                LaterS = LateD(1)
                Notes = Notes & ",สาย[" & L(3) & "][" & LateD(1) & "%]"
            End If
            If LateS(2) > 0 And (L(3) >= LateS(2) And L(3) <= LateE(2)) Then
                LaterS = LateD(2)
                Notes = Notes & ",สาย[" & L(3) & "][" & LateD(2) & "%]"
            End If
            If LateS(3) > 0 And (L(3) >= LateS(3) And L(3) <= LateE(3)) Then
                LaterS = LateD(3)
                Notes = Notes & ",สาย[" & L(3) & "][" & LateD(3) & "%]"
            End If
            If LateS(4) > 0 And (L(3) >= LateS(4) And L(3) <= LateE(4)) Then
                LaterS = LateD(4)
                Notes = Notes & ",สาย[" & L(3) & "][" & LateD(4) & "%]"
            End If
            ' Tier 5 has no upper end and applies to any late total at or above its start.
            If LateS(5) > 0 And (L(3) >= LateS(5)) Then
                LaterS = LateD(5)
                Notes = Notes & ",สาย[" & L(3) & "][" & LateD(5) & "%]"
            End If

            ' The behaviour penalty applies only when BHConfig lists type IDs, and it counts this
            ' employee's matching records within the period.
            If Not (strConfigBH = "") Then
                group = 0
                Try
                    ds_Table.Tables("CHoliday").Clear()
                    Reset()
                Catch ex As Exception

                End Try
                sqlStr = "  SELECT PersonID, BehaveDate, BehaveTypeID " & _
                       " FROM  PNT_Behave     WHERE  ( BehaveTypeID in(" & strConfigBH & ")  )  and  BehaveDate  BETWEEN  '" & M_Num.ConvertDate(CalendarCombo1.Value) & "' AND '" & M_Num.ConvertDate(CalendarCombo2.Value) & "'  AND  PersonID = " & rowP("PersonID")


                da_Table.GetDataset(ds_Table, sqlStr, "CHoliday", False)
                group = ds_Table.Tables("CHoliday").Rows.Count
                ' Unlike the late tiers, bands add to LaterS, so overlapping bands stack. A count
                ' of 2 with a band of 1 to 2 at 10 adds 10 on top of a 5 from lateness.
                If group >= strConfigBH1(0) And group <= strConfigBH1(1) Then
                    LaterS = LaterS + Val(strConfigBH1(2) & "")
                    Notes = Notes & ",ใบเตือน[" & group & "][" & Val(strConfigBH1(2) & "") & "%]"
                End If
                If group >= strConfigBH2(0) And group <= strConfigBH2(1) Then
                    LaterS = LaterS + Val(strConfigBH2(2) & "")
                    Notes = Notes & ",ใบเตือน[" & group & "][" & Val(strConfigBH2(2) & "") & "%]"
                End If
                If group >= strConfigBH3(0) And group <= strConfigBH3(1) Then
                    LaterS = LaterS + Val(strConfigBH3(2) & "")
                    Notes = Notes & ",ใบเตือน[" & group & "][" & Val(strConfigBH3(2) & "") & "%]"
                End If

                If group >= strConfigBH4(0) And group <= strConfigBH4(1) Then
                    LaterS = LaterS + Val(strConfigBH4(2) & "")
                    Notes = Notes & ",ใบเตือน[" & group & "][" & Val(strConfigBH4(2) & "") & "%]"
                End If
            End If
            Leave_Money = 0.0
            late_work_Money = 0.0
            LateBeforce_work_Day = 0.0 : BeforeceD = 0.0 : work_dayaw = 0.0
            ' The deduction rate is based on Salary by default. DecServiceProrate swaps it for the
            ' service share: the whole amount for type M, or the amount per day otherwise.
            work_dayaw = Val(rowP("Salary") & "")

            If DecServiceProrate = True Then
                If rowP("TypeProcessSalary") & "" = "M" Then
                    work_dayaw = bath1
                Else
                    work_dayaw = bath1 / days
                End If
            End If
            Notes = Notes & "(รอบวันทำงาน " & days & ")"
            ' Deductions run only when the gross is positive. Otherwise data keeps its zeros, and
            ' the zero or negative bath1 is saved as it is.
            If bath1 > 0 Then
                If ds_Table.Tables("TAP_Config_servicLeave").Rows(0)("cklateover") = True Then
                    ' Grace minutes are subtracted first and the result is clamped at zero. For
                    ' example, 50 late minus 15 gives 35, and for type M 35 * ((15000 / 30) / 8)
                    ' gives 2187.5.
                    L(3) = L(3) - Val(ds_Table.Tables("TAP_Config_servicLeave").Rows(0)("cklateover1") & "")
                    If L(3) < 0 Then L(3) = 0
                    If rowP("TypeProcessSalary") & "" = "M" Then
                        LateBeforce_work_Day = L(3) * ((work_dayaw / days) / LoginTime.HP_M)
                    Else
                        LateBeforce_work_Day = L(3) * (work_dayaw / LoginTime.HP_D)
                    End If
                    LateBeforce_work_Day = Format(LateBeforce_work_Day, CkDigi)
                    Notes = Notes & ",สาย[" & L(3) & "][" & LateBeforce_work_Day & "]"
                End If
                If ds_Table.Tables("TAP_Config_servicLeave").Rows(0)("ckBeforceover") = True Then
                    If L(4) > 0 Then
                        ' Early leave follows the same grace and rate rule as lateness, but only
                        ' when some early leave was recorded.
                        L(4) = L(4) - Val(ds_Table.Tables("TAP_Config_servicLeave").Rows(0)("ckBeforceover1") & "")
                        If L(4) < 0 Then L(4) = 0
                        If rowP("TypeProcessSalary") & "" = "M" Then
                            BeforeceD = L(4) * ((work_dayaw / days) / LoginTime.HP_M)
                        Else
                            BeforeceD = BeforeceD + (L(4) * (work_dayaw / LoginTime.HP_D))
                        End If
                        BeforeceD = Format(BeforeceD, CkDigi)
                        Notes = Notes & ",ออกก่อน[" & L(4) & "][" & BeforeceD & "]"
                    End If
                End If

                ' This flag either charges absence and excess leave as money at the daily rate,
                ' or, in the Else branch, forfeits the whole share.
                If ds_Table.Tables("TAP_Config_servicLeave").Rows(0)("ckAbsLeaveLORBETORSalary") = True Then
                    If work_dayM > 0 Then
                        If rowP("TypeProcessSalary") & "" = "M" Then
                            ' A type M employee pays per day as the rate divided by days, so 2
                            ' absent days at 15000 / 30 cost 1000.
                            Leave_Money = work_dayM * ((work_dayaw / days))
                        Else
                            Leave_Money = work_dayM * (work_dayaw)
                        End If
                        Leave_Money = Format(Leave_Money, CkDigi)
                        Notes = Notes & ",ขาดงาน[" & work_dayM & "][" & Leave_Money & "]"
                    End If
                    If SumM > 0 Then
                        If rowP("TypeProcessSalary") & "" = "M" Then
                            late_work_Money = SumM * ((work_dayaw / days))
                        Else
                            late_work_Money = SumM * (work_dayaw)
                        End If
                        late_work_Money = Format(late_work_Money, CkDigi)
                        SumM = Format(SumM, CkDigi)
                        Notes = Notes & ",ลา[" & SumM & "][" & late_work_Money & "]"
                    End If
                Else
                    ' Without money charging, any absence under ckabs1, or any excess leave at
                    ' all, sets the share to zero.
                    If ds_Table.Tables("TAP_Config_servicLeave").Rows(0)("ckabs1") = True Then
                        If work_dayM > 0 Then
                            bath1 = 0
                        End If
                    End If
                    If SumM > 0 Then
                        bath1 = 0
                    End If
                End If

                data(0) = bath1
                ' Sums every money deduction, then adds the combined late and warning percentage
                ' of the gross. For example, 500 plus 15% of 3000 makes 950.
                data(1) = Leave_Money + late_work_Money + LateBeforce_work_Day + BeforeceD
                data(1) = Val(data(1)) + (Val(data(0)) * (LaterS / 100))

                If group > 0 Then Notes = Notes & "ใบเตือน " & group & " ใบ[" & (Val(data(0)) * (LaterS / 100)) & "]"
                ' The deduction is capped at the gross, so the net share cannot fall below zero at
                ' this step.
                If Val(data(1) & "") >= Val(data(0)) Then data(1) = Val(data(0) & "")
                data(1) = Val(data(1)) + ckP
                ' The net share is the gross minus the deduction, rounded by CkDigi.
                bath1 = Format(CDbl(data(0)) - Val(data(1)), CkDigi)
            End If

            ' ck is 1 only when nothing was deducted and the share is positive.
            If bath1 = CDbl(data(0)) And bath1 > 0 Then
                ck = 1
            Else
                ck = 0
            End If
            ' Saves the net share together with absence days, excess leave, the late and early
            ' text, the percentage, the deduction, the gross with the per-person amount, the notes
            ' and the ck flag.
            Save_Data2(rowP("PersonID"), bath1, work_dayM, SumM, cLate, cBefore, "" & LaterS & "", data(1), data(0) & "  (" & data(2) & ")", Notes, ck)
        Next

        Dim D As Double
        ' An error in this block is shown instead of the completion message.
        Try
            D = 0
            Try
                ds_Table.Tables("D").Clear()
                Reset()
            Catch ex As Exception

            End Try
            hdName = "  Where " & _
                    "  (     ckpaymoneyFull = 0 and  TMP_Service.Y_Service='" & ccmYear.Value.Year & "' and TMP_Service.M_Service='" & mccMonth.Value & "') and " & _
                      "(PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1 and PNT_Person.CompanyID=" & LoginTime.ID_Company & ")"


            ' Sums DedecPer1 over the month's TMP_Service rows whose ckpaymoneyFull is 0, as
            ' selected by ccmYear and mccMonth.
            sqlStr = "Select Sum(cast(TMP_Service.DedecPer1 as float)) as D " & LoginTime.sqlForm & _
                    "  INNER JOIN TMP_Service ON PNT_Person.PersonID = TMP_Service.PersonID " & hdName & _
                    "  "
            da_Table.GetDataset(ds_Table, sqlStr, "D", False)
            D = Val(ds_Table.Tables("D").Rows(0)("D") & "")
            TextBox5.Text = D
            ' With ckLORBETOR, D is split equally among the full-share rows, for example 900 over 3
            ' rows adds 300 each.
            If ds_Table.Tables("TAP_Config_servicLeave").Rows(0)("ckLORBETOR") = True Then
                Try
                    ds_Table.Tables("D").Clear()
                    Reset()
                Catch ex As Exception

                End Try
                hdName = "  Where " & _
                        "  (     ckpaymoneyFull = 1 and  TMP_Service.Y_Service='" & ccmYear.Value.Year & "' and TMP_Service.M_Service='" & mccMonth.Value & "') and " & _
                          "(PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1 and PNT_Person.CompanyID=" & LoginTime.ID_Company & ")"


                sqlStr = "Select Count (TMP_Service.Personid )  as D " & LoginTime.sqlForm & _
                        "  INNER JOIN TMP_Service ON PNT_Person.PersonID = TMP_Service.PersonID " & hdName & _
                        "  "
                da_Table.GetDataset(ds_Table, sqlStr, "D", False)
                ' Turns the total into a per-row amount by dividing by the count of ckpaymoneyFull
                ' = 1 rows and rounding by CkDigi.
                D = Format(D / Val(ds_Table.Tables("D").Rows(0)("D") & ""), CkDigi)

                cExecute = New connExecute("")
                Try
                    hdName = "  Where " & _
                            "  (     ckpaymoneyFull =1 and  TMP_Service.Y_Service='" & ccmYear.Value.Year & "' and TMP_Service.M_Service='" & mccMonth.Value & "') and " & _
                              "(PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1 and PNT_Person.CompanyID=" & LoginTime.ID_Company & ")"


                    ' Uses SQL Server's UPDATE ... FROM join form. Note_ records the old amount,
                    ' the addition and the new amount before Money_Service is raised by D.
                    cmdsqlStr = "update  TMP_Service set    TMP_Service.Note_= convert(nvarchar ,  TMP_Service.Money_Service)  + '+" & D & " =' + convert(nvarchar ,  TMP_Service.Money_Service + " & D & " )  , TMP_Service.Money_Service = TMP_Service.Money_Service + " & D & LoginTime.sqlForm & _
                           "  INNER JOIN TMP_Service ON PNT_Person.PersonID = TMP_Service.PersonID " & hdName & _
                           "  "
                    ' The transaction is started before the command is bound. A failure rolls back
                    ' and is then rethrown, so the outer Catch shows it and skips the completion
                    ' message.
                    cExecute.BeginTransaction()
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                    Throw
                End Try


            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try

        MessageBox.Show(TMsg.เสร็จเรียบร้อย)
    End Sub

End Class
