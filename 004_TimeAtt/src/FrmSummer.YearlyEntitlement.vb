' Computes each selected employee's yearly summer-leave entitlement for the year of ccMStop and
' writes one result row per employee into SummerTable. CalAGE logs the run and reads the start of
' the leave-taken window from company setup. It builds a filter from the selection controls, loads
' the matching employees into the "Age" table and deletes their existing result rows in one
' transaction. It then walks the rows: it finds the minutes per working day (HPer), service years
' and month, and picks the entitlement from the AGS/AGE bands. It adds carried and moved leave,
' subtracts leave taken, splits the rest into carried and paid-back minutes and prices the
' paid-back part. Many steps branch on LoginTime.TypeProcess, and each employee's insert is
' committed in its own transaction.
#Region "Imports"
Imports Janus.Windows.GridEX
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Imports System.Data.SqlClient
Imports System.DirectoryServices
Imports Tiger.Number
Imports System.Web.Mail
Imports Janus.Windows.CalendarCombo
Imports System.Web
Imports System.Web.UI


#End Region

Partial Public Class FrmSummer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads form state set before the call: ccMStop, the radio buttons and range combos, the
    ''' AGS/AGE band boxes, txN1 to txN12, CkShiftClass, ck_sumAdd, SummerTable and LoginTime's
    ''' HP_M/HP_D. Leave amounts are kept in minutes and written as "days-hours:minutes" strings,
    ''' where one day is HPer minutes.
    ''' </summary>
    Public Sub CalAGE()
        ' The log entry pairs the stop year with TextBox2's text before any data is read or
        ' changed.
        Old_DaTA = "" & ccMStop.Value.Year() & ""
        New_DaTA = "" & TextBox2.Text & ""
        UpdateLogfile("Cal Summer", Old_DaTA, New_DaTA, "")
        ' Only index 1 of dmstartcal is set and read in this method.
        Dim dmstartcal(2) As Date
        ' Clearing a table that is not yet in ds_Table throws, and the empty catch lets the first
        ' run continue with a fresh table.
        Try
            '------------------------
            ds_Table.Tables("N").Clear()
        Catch ex As Exception

        End Try
        Try
            ' SumLeave1 of the logged-in company gives the date from which leave taken is summed
            ' further down.
            sqlStr = "SELECT  SumLeave1  FROM TAM_SETUPCompany Where ID_Company=" & LoginTime.ID_Company & "  "
            da_Table.GetDataset(ds_Table, sqlStr, "N", False)
            If ds_Table.Tables("N").Rows.Count > 0 Then

                ' The start of the leave-taken window comes from the company setup. If the read
                ' fails or no row is found, it is the current time.
                dmstartcal(1) = ds_Table.Tables("N").Rows(0).Item("SumLeave1")

            Else
                dmstartcal(1) = Now()
            End If

        Catch ex As Exception
            dmstartcal(1) = Now()
        End Try
        ' Same guarded clear for the "Age" table, so rows from an earlier run are not processed
        ' twice.
        Try
            ds_Table.Tables("Age").Clear()
            Reset()
        Catch ex As Exception

        End Try

        Dim CdDoy As String
        Dim Xarr() As String

        Dim Dcul As Integer
        Dim Dcul1 As Double
        Dim row As DataRow
        Dim HPer As Integer

        Dim Xy, cling As Integer

        Dim CdCmb As String
        Dim Cule As String

        Dim N As Integer

        Dim Dd1 As Double

        Dim Salary As Double
        Dim L1 As Int32
        Dim CKL1 As Int32

        Dim dmstartcal2 As Date
        Dim dmEndYear As Date
        Dim dm1date As Date
        Dim RemMin As Integer

        Dim Tan1(12) As String
        Dim Tan(2) As String

        ' CdCmb is appended after LoginTime.L_Wh and starts with "and", so it narrows the WHERE
        ' clause; with "all" selected it adds nothing.
        If rdb_All.Checked = True Then CdCmb = ""
        If rdb_Cm1.Checked = True Then
            ' An empty group selection leaves the method before anything is deleted or written.
            If mcc_SelectGroup.Text = "" Then Exit Sub
            If mcc_SelectGroup.Value > 0 Then
                ' Group 7 filters numerically on LevelCode: each code goes through Val and is
                ' printed with the invariant culture so a decimal point stays "."; codes "3" and
                ' "5" give "between 3 and 5".
                If mcc_SelectGroup.Value = 7 Then '-อายุงาน
                    CdCmb = " and (PNM_Level.LevelCode between " & Val(mccS_Cm1.DropDownList.GetValue("cmCode") & "").ToString(System.Globalization.CultureInfo.InvariantCulture) & " and " & Val(mccE_Cm1.DropDownList.GetValue("cmCode") & "").ToString(System.Globalization.CultureInfo.InvariantCulture) & ") "
                Else
                    ' Equal start and end codes use "=", otherwise a text BETWEEN; the group value
                    ' names the table and column, so group 2 filters PNM_Cmb2.Cmb2Code. Quotes in
                    ' codes are doubled so they stay inside the SQL literal.
                    If mccS_Cm1.Text = mccE_Cm1.Text Then
                        CdCmb = " and (PNM_Cmb" & mcc_SelectGroup.Value & ".Cmb" & mcc_SelectGroup.Value & "Code    =  '" & (mccS_Cm1.DropDownList.GetValue("cmCode") & "").Replace("'", "''") & "'   ) "
                    Else
                        CdCmb = " and (PNM_Cmb" & mcc_SelectGroup.Value & ".Cmb" & mcc_SelectGroup.Value & "Code    between '" & (mccS_Cm1.DropDownList.GetValue("cmCode") & "").Replace("'", "''") & "' and '" & (mccE_Cm1.DropDownList.GetValue("cmCode") & "").Replace("'", "''") & "') "
                    End If
                End If
            End If

        End If
        ' Employee-code range, compared as text between the trimmed start and end codes, with
        ' quotes doubled.
        If rdb_IDEmp.Checked = True Then '-----รหัสพนักงาน
            CdCmb = " and (PNT_Person.PersonCode between '" & Trim(mccS_Emp.Text & "").Replace("'", "''") & "' and '" & Trim(mccE_Emp.Text & "").Replace("'", "''") & "') "
        End If


        ' Employees flagged ck_SummerAuto, or whose Year_Annal is after the stop year, are left
        ' out; every added condition starts with "and", so L_Wh has to supply the WHERE head.
        sqlStr = "SELECT PNM_Level.LevelT, PNT_Person.Salary, PNT_Person.FnameT + ' ' +  PNT_Person.LnameT AS NName,PNT_Person.PersonID,PNT_Person.StartDate, PNT_Person.PassDate,TAP_DataTime.New_Annal_D,TAP_DataTime.New_Annal_H, TAP_DataTime.New_Annal_M, TAP_DataTime.Move_Annal_D, TAP_DataTime.Move_Annal_H, TAP_DataTime.Move_Annal_M,PNT_Person.TypeProcessSalary,TAP_DataTime.ck_SummerAuto " & _
        ",PNT_Person.Cmb1ID,PNT_Person.Cmb2ID, PNT_Person.Cmb3ID, PNT_Person.Cmb4ID, PNT_Person.Cmb5ID,  PNT_Person.cmb6ID, PNT_Person.EmpTypeID, PNT_Person.LevelID , PNT_Person.PositionID  ,TAP_DataTime.HperUser  " & _
        LoginTime.sqlForm & " INNER JOIN TAP_DataTime ON PNT_Person.PersonID = TAP_DataTime.PersonID     " & _
        "INNER JOIN PNM_Level ON  PNT_Person.LevelID =  PNM_Level.LevelID    " & LoginTime.L_Wh & CdCmb & " and  ( TAP_DataTime.ck_SummerAuto = 0 or TAP_DataTime.ck_SummerAuto is null )  and  (TAP_DataTime.Year_Annal <= '" & ccMStop.Value.Year() & "' or TAP_DataTime.Year_Annal is Null  )     "

        ' TypeProcess 117 also drops employees whose PassDate is after the stop date.
        If LoginTime.TypeProcess = 117 Then
            sqlStr = sqlStr & " and PNT_Person.PassDate  <= '" & ConvertDate(ccMStop.Value.Date) & "'"
        End If
        ' Ordering by PersonCode sets the order of inserts and of names shown in the progress bar.
        sqlStr = sqlStr & " Order by PNT_Person.PersonCode "

        da_Table.GetDataset(ds_Table, sqlStr, "Age", False)

        ' The old result rows of every selected employee are deleted and committed before any new
        ' row is written. An employee later skipped through JumpEmp therefore ends with no row in
        ' SummerTable.
        cExecute = New connExecute("")
        cExecute.BeginTransaction()

        For Each row In ds_Table.Tables("Age").Rows
            cmdsqlStr = "Delete From " & SummerTable & "  Where PersonID=" & row.Item("PersonID")
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
        Next
        cExecute.Commit()

        ' RoWCont_Age(0) holds the number of employees and RoWCont_Age(1) counts written rows; the
        ' progress percentage is derived from these two.
        Dim RoWCont_Age(2) As Long
        ckTE()
        RoWCont_Age(0) = 0
        RoWCont_Age(1) = 0
        RoWCont_Age(2) = 0
        XtraProgressBar1.BarValue = 0
        RoWCont_Age(0) = ds_Table.Tables("Age").Rows.Count

        xgp1.Visible = True
        xgp2.Visible = True

        ' TypeProcess 41 calls SummerClassGALRAVIO once, before the per-employee loop that uses
        ' CalSummer_GALRAVIO.
        If LoginTime.TypeProcess = 41 Then
            SummerClassGALRAVIO()
        End If
        ' Tan, CdDoy and Cule are reset for each employee, but Tan1 is declared outside the loop,
        ' so a slot not reassigned keeps the previous employee's value.
        For Each row In ds_Table.Tables("Age").Rows
            Tan(1) = "0"
            Tan(2) = "0"
            CdDoy = ""
            Cule = ""
            '---คำนวณหาชั่วโมงของพนักงานแต่ละคน
            Try
                ' HperUser is "hours:minutes" per day; "8:30" gives 8*60+30 = 510. A zero result,
                ' a blank value or a value that throws (for example one with no ":") falls back to
                ' HP_M for "M" employees and HP_D for the rest.
                If row.Item("HperUser") & "" <> "" Then
                    Xarr = Split(row.Item("HperUser"), ":")
                    HPer = (Val(Xarr(0)) * 60) + Val(Xarr(1))
                    If HPer = 0 Then HPer = If(Trim(row.Item("TypeProcessSalary") & "") = "M", LoginTime.HP_M, LoginTime.HP_D)
                Else
                    If Trim(row.Item("TypeProcessSalary") & "") = "M" Then
                        HPer = LoginTime.HP_M
                    Else
                        HPer = LoginTime.HP_D
                    End If

                End If
            Catch ex As Exception
                If Trim(row.Item("TypeProcessSalary") & "") = "M" Then
                    HPer = LoginTime.HP_M
                Else
                    HPer = LoginTime.HP_D
                End If
            End Try
            ' TypeProcess 41 takes the entitlement from CalSummer_GALRAVIO up to the last day of
            ' the stop year instead of from the band table.
            If LoginTime.TypeProcess = 41 Then
                dmstartcal2 = New Date(ccMStop.Value.Year(), 12, 31)
                Tan1(3) = CalSummer_GALRAVIO(HPer, row.Item("PersonID"), dmstartcal2)
                ' CalSummer_GALRAVIO's result is treated as minutes, so dividing by HPer gives days. An
                ' employee starting on or after the stop date gets none.
                Tan1(3) = Tan1(3) / HPer

                ' A blank StartDate skips the employee: nothing is inserted, and the old row has
                ' already been deleted.
                If (row.Item("StartDate") & "") = "" Then
                    GoTo JumpEmp
                End If
                If row.Item("startdate") >= ccMStop.Value.Date Then
                    Tan1(3) = 0
                End If
                ' DateDiff by year counts calendar-year boundaries, not full years, so a start on
                ' the last day of one year and a stop on the first day of the next give 1.
                Tan1(2) = DateDiff(DateInterval.Year, row.Item("StartDate"), ccMStop.Value.Date)
            Else

                ' CkShiftClass picks which person column becomes IDClass, and LoadDataClass is
                ' then called for each employee with that value. If the column read throws, the
                ' empty catch keeps the previous employee's IDClass.
                If CkShiftClass > 0 Then
                    Try
                        Select Case CkShiftClass
                            Case 1
                                IDClass = row.Item("Cmb1ID")
                            Case 2
                                IDClass = row.Item("Cmb2ID")
                            Case 3
                                IDClass = row.Item("Cmb3ID")
                            Case 4
                                IDClass = row.Item("Cmb4ID")
                            Case 5
                                IDClass = row.Item("Cmb5ID")
                            Case 6
                                IDClass = row.Item("Cmb6ID")
                            Case 7
                                IDClass = row.Item("EmpTypeID")
                            Case 8
                                IDClass = row.Item("LevelID")
                            Case 9
                                IDClass = row.Item("PositionID")

                        End Select
                    Catch ex As Exception

                    End Try
                    LoadDataClass()
                End If
                If (row.Item("StartDate") & "") = "" Then
                    GoTo JumpEmp
                End If
                ' These TypeProcess values skip employees whose StartDate falls after the stop
                ' date.
                If LoginTime.TypeProcess = EmName_VB.P62_Financial Then
                    If row.Item("StartDate").date >= (ccMStop.Value.AddDays(1)) Then
                        GoTo JumpEmp
                    End If
                End If
                If LoginTime.TypeProcess = 235 Or LoginTime.TypeProcess = 236 Then
                    If row.Item("StartDate").date >= (ccMStop.Value.AddDays(1)) Then
                        GoTo JumpEmp
                    End If
                End If
                ' TypeProcess 28 compares PassDate with today's date, not with the stop date.
                If LoginTime.TypeProcess = 28 Then
                    If row.Item("PassDate").date > Now().Date Then
                        GoTo JumpEmp
                    End If
                End If

                ' RDStart chooses StartDate or PassDate as the base. Tan1(0) gets the years to the
                ' stop date and Tan1(1) the base month; a blank PassDate skips the employee.
                If RDStart.Checked = True Then
                    Tan1(0) = DateDiff(DateInterval.Year, row.Item("StartDate"), ccMStop.Value.Date)
                    Tan1(1) = Month(row.Item("StartDate"))
                Else
                    If (row.Item("PassDate") & "") = "" Then
                        GoTo JumpEmp
                    End If
                    Tan1(0) = DateDiff(DateInterval.Year, row.Item("PassDate"), ccMStop.Value.Date)
                    Tan1(1) = Month(row.Item("PassDate"))
                End If


                ' TypeProcess 277 moves the base month forward when the day is after the 14th, so
                ' a start on the 20th of March gives month 4. A December start after the 14th also
                ' loses one year.
                If LoginTime.TypeProcess = 277 Then
                    If RDStart.Checked = True Then
                        Dim tmpdm As Date = row.Item("StartDate")
                        If row.Item("StartDate").day <= 14 Then '-วันที่เริ่ม ถ้าน้อยว่า เท่ากับ 14 (1ลด1ปี)
                        Else
                            tmpdm = tmpdm.AddMonths(1)
                        End If
                        Tan1(0) = DateDiff(DateInterval.Year, row.Item("StartDate"), ccMStop.Value.Date)
                        Tan1(1) = Month(tmpdm)
                        '-----หักทบวก ปีใหม่  01/01/2011
                        If Month(row.Item("StartDate")) = 12 And row.Item("StartDate").Day >= 15 Then
                            Tan1(0) = Tan1(0) - 1
                        End If
                    Else
                        Tan1(0) = DateDiff(DateInterval.Year, row.Item("PassDate"), ccMStop.Value.Date)
                        Tan1(1) = Month(row.Item("PassDate"))
                    End If

                End If

                If LoginTime.TypeProcess = 91 Then
                    If row.Item("PassDate").date > ccMStop.Value.Date Then
                        GoTo JumpEmp
                    End If
                End If
                ' These TypeProcess values round the base date to the first of its month, or of
                ' the next month from day 16. A base on 16 December becomes 1 January of the next
                ' year, so DateDiff counts one year fewer.
                If LoginTime.TypeProcess = 139 Or LoginTime.TypeProcess = 141 Or LoginTime.TypeProcess = 14 Then
                    Dim tmpdm As Date

                    If RDStart.Checked = True Then
                        tmpdm = New Date(row.Item("StartDate").Year, row.Item("StartDate").month, 1)
                        If row.Item("StartDate").day >= 16 Then
                            tmpdm = tmpdm.AddMonths(1)
                        End If
                        Tan1(0) = DateDiff(DateInterval.Year, tmpdm, ccMStop.Value.Date)
                        Tan1(1) = tmpdm.Month
                    Else
                        tmpdm = New Date(row.Item("PassDate").Year, row.Item("PassDate").month, 1)
                        If row.Item("PassDate").day >= 16 Then
                            tmpdm = tmpdm.AddMonths(1)
                        End If
                        Tan1(0) = DateDiff(DateInterval.Year, tmpdm, ccMStop.Value.Date)
                        Tan1(1) = tmpdm.Month
                    End If

                End If

                ' mccMonth makes the leave cycle start at the chosen month. With mccMonth 4, base
                ' month 2 becomes 2+12-3 = 11 and, if the base year is before the stop year,
                ' Tan1(0) gains 1; base month 6 becomes 6-3 = 3. TypeProcess 277 keeps its own
                ' month when the base is StartDate.
                If Not mccMonth.Text = "" Then
                    If RDStart.Checked = True Then
                        If IsDBNull(row.Item("StartDate")) Then
                        Else
                            If LoginTime.TypeProcess = 277 Then
                            Else
                                If Tan1(1) < mccMonth.Value Then
                                    If row.Item("StartDate").year < ccMStop.Value.Year Then
                                        Tan1(0) = Tan1(0) + 1
                                    End If
                                    Tan1(1) = Tan1(1) + 12 - (mccMonth.Value - 1)
                                Else
                                    Tan1(1) = Tan1(1) - (mccMonth.Value - 1)
                                End If
                            End If

                        End If

                    Else
                        If IsDBNull(row.Item("PassDate")) Then
                        Else
                            If Tan1(1) < mccMonth.Value Then
                                If row.Item("PassDate").year < ccMStop.Value.Year Then
                                    Tan1(0) = Tan1(0) + 1
                                End If
                                Tan1(1) = Tan1(1) + 12 - (mccMonth.Value - 1)
                            Else
                                Tan1(1) = Tan1(1) - (mccMonth.Value - 1)
                            End If
                        End If

                    End If
                End If
                ' Int keeps whole service years; if Tan1(0) cannot be read as a number, Tan1(2)
                ' becomes 0.
                Try
                    Tan1(2) = Int(Tan1(0))
                Catch ex As Exception
                    Tan1(2) = 0
                End Try

                ' With N = 1, band k reads AGS(k-1) and AGE(k-1). Each band includes its start and
                ' excludes its end, the first match wins, and if no band matches Tan1(3) stays 0.
                ' With bands 0-1 and 1-5, three years falls in band 2 and calls NewData(month, 2).
                N = 1
                Tan1(3) = 0
                ' The Apex process always passes month 1 to NewData, whatever the base month.
                If LoginTime.TypeProcess = EmName_VB.P128_Apex Then
                    Tan1(1) = 1
                End If
                If Val(Tan1(2)) >= Val((AGS(1 - N).text)) And Val(Tan1(2)) < Val((AGE(1 - N).text)) Then
                    Tan1(3) = NewData(Val(Tan1(1)), 1)
                ElseIf Val(Tan1(2)) >= Val((AGS(2 - N).text)) And Val(Tan1(2)) < Val((AGE(2 - N).text)) Then
                    Tan1(3) = NewData(Val(Tan1(1)), 2)
                ElseIf Val(Tan1(2)) >= Val((AGS(3 - N).text)) And Val(Tan1(2)) < Val((AGE(3 - N).text)) Then
                    Tan1(3) = NewData(Val(Tan1(1)), 3)
                ElseIf Val(Tan1(2)) >= Val((AGS(4 - N).text)) And Val(Tan1(2)) < Val((AGE(4 - N).text)) Then
                    Tan1(3) = NewData(Val(Tan1(1)), 4)
                ElseIf Val(Tan1(2)) >= Val((AGS(5 - N).text)) And Val(Tan1(2)) < Val((AGE(5 - N).text)) Then
                    Tan1(3) = NewData(Val(Tan1(1)), 5)
                ElseIf Val(Tan1(2)) >= Val((AGS(6 - N).text)) And Val(Tan1(2)) < Val((AGE(6 - N).text)) Then
                    Tan1(3) = NewData(Val(Tan1(1)), 6)
                ElseIf Val(Tan1(2)) >= Val((AGS(7 - N).text)) And Val(Tan1(2)) < Val((AGE(7 - N).text)) Then
                    Tan1(3) = NewData(Val(Tan1(1)), 7)
                ElseIf Val(Tan1(2)) >= Val((AGS(8 - N).text)) And Val(Tan1(2)) < Val((AGE(8 - N).text)) Then
                    Tan1(3) = NewData(Val(Tan1(1)), 8)
                ElseIf Val(Tan1(2)) >= Val((AGS(9 - N).text)) And Val(Tan1(2)) < Val((AGE(9 - N).text)) Then
                    Tan1(3) = NewData(Val(Tan1(1)), 9)
                ElseIf Val(Tan1(2)) >= Val((AGS(10 - N).text)) And Val(Tan1(2)) < Val((AGE(10 - N).text)) Then
                    Tan1(3) = NewData(Val(Tan1(1)), 10)
                ElseIf Val(Tan1(2)) >= Val((AGS(11 - N).text)) And Val(Tan1(2)) < Val((AGE(11 - N).text)) Then
                    Tan1(3) = NewData(Val(Tan1(1)), 11)
                ElseIf Val(Tan1(2)) >= Val((AGS(12 - N).text)) And Val(Tan1(2)) < Val((AGE(12 - N).text)) Then
                    Tan1(3) = NewData(Val(Tan1(1)), 12)
                End If

            End If
            ' With ck_sumAdd 2, one extra day is added for each service year beyond the first, so
            ' Tan1(0) = 5 adds 4 days. This runs after every TypeProcess branch above.
            If ck_sumAdd = 2 And Tan1(0) > 1 Then
                Tan1(3) = Tan1(3) + (Tan1(0) - 1)
            End If

            ' TypeProcess 172 cancels the entitlement when ck_sumAdd is 2.
            If LoginTime.TypeProcess = 172 And ck_sumAdd = 2 Then
                Tan1(3) = 0
            End If


            ' Carried-over and moved leave are combined: whole days in Tan1(4), hours and minutes
            ' in Xy as minutes, and the full total in minutes in cling. With 3 days, 2 h 30 m and
            ' HPer 480, Xy = 150 and cling = 1590.
            Tan1(4) = Val(row.Item("New_Annal_D") & "") + Val(row.Item("Move_Annal_D") & "") '---คำนวณ อายุงานย้ายงาน และ เหลือยกยอด
            Xy = ((Val(row.Item("New_Annal_H") & "") + Val(row.Item("Move_Annal_H") & "")) * 60) + (Val(row.Item("New_Annal_M") & "") + Val(row.Item("Move_Annal_M") & ""))
            cling = Xy + Val((Tan1(4)) * HPer) 'ชั่วโมงที่้ต้องการ

            cling = Xy + Val((Tan1(4)) * HPer) 'ชั่วโมงที่้ต้องการ
            ' Whole days hidden in the hour part move into the day count, and the rest is shown as
            ' hours and minutes; the example above gives "3-2:30".
            Tan1(4) = Val(Tan1(4)) + Xy \ HPer
            Xy = Xy Mod HPer
            Tan1(4) = Tan1(4) & "-" & Xy \ 60 & ":" & Xy Mod 60

            ' For Apex employees who started in the year before the stop year, the carried total
            ' is recomputed. It is CalSummer_Apex (LevelT "E") or CalSummer_ApexNEW up to the day
            ' before the stop date, plus moved leave only; New_Annal values are not used on this
            ' path.
            If LoginTime.TypeProcess = EmName_VB.P128_Apex Then
                Dim tmpyear_start As Date = row.Item("StartDate")
                '-----เพราะผู้ร้องอยากคำนวณปีที่เกิดขั้นตอนอายุทันที
                If tmpyear_start.Year = ccMStop.Value.Year - 1 Then
                    '----เก็บเพื่อหักออก ชั่วโมงที่เกิน
                    Xy = 0
                    cling = 0
                    If (row.Item("LevelT") & "") = "E" Then
                        cling = CalSummer_Apex(row.Item("PersonID"), row.Item("StartDate"), row.Item("PassDate"), row.Item("LevelID"), HPer, (ccMStop.Value.AddDays(-1)), 1)
                    Else
                        cling = CalSummer_ApexNEW(row.Item("PersonID"), row.Item("StartDate"), row.Item("PassDate"), row.Item("LevelID"), HPer, (ccMStop.Value.AddDays(-1)), 1)
                    End If

                    Tan1(4) = Val(row.Item("Move_Annal_D") & "")
                    Xy = Val(row.Item("Move_Annal_H") & "") * 60 + Val(row.Item("Move_Annal_M") & "")
                    cling = cling + Xy + Val((Tan1(4)) * HPer) 'ชั่วโมงที่้ต้องการ
                    Tan1(4) = cling \ HPer
                    Xy = cling Mod HPer
                    Tan1(4) = Tan1(4) & "-" & Xy \ 60 & ":" & Xy Mod 60
                End If

            End If
            ' TypeProcess 217 always replaces the carried total with CalSummer_Asia's minutes plus
            ' moved leave.
            If LoginTime.TypeProcess = 217 Then
                Xy = 0
                cling = 0
                cling = CalSummer_Asia(row.Item("PersonID"), row.Item("StartDate"), row.Item("PassDate"), row.Item("LevelID"), HPer, (ccMStop.Value.AddDays(-1)), 1)
                Tan1(4) = Val(row.Item("Move_Annal_D") & "")
                Xy = Val(row.Item("Move_Annal_H") & "") * 60 + Val(row.Item("Move_Annal_M") & "")
                cling = cling + Xy + Val((Tan1(4)) * HPer) 'ชั่วโมงที่้ต้องการ
                Tan1(4) = cling \ HPer
                Xy = cling Mod HPer
                Tan1(4) = Tan1(4) & "-" & Xy \ 60 & ":" & Xy Mod 60
            End If
            ' For 235/236, Dd1 counts year boundaries from StartDate to the day before the stop
            ' date. Only when it is 0 is cling rebuilt from CalSummer_RallaFen (mode 0) plus moved
            ' leave; otherwise the cling set above is reformatted.
            If LoginTime.TypeProcess = 235 Or LoginTime.TypeProcess = 236 Then
                Dcul1 = 0
                Xy = 0
                Dd1 = DateDiff(DateInterval.Year, row.Item("StartDate").Date, ccMStop.Value.AddDays(-1).Date)
                If Dd1 = 0 Then
                    '----เก็บเพื่อหักออก ชั่วโมงที่เกิน
                    Dcul1 = CalSummer_RallaFen(row.Item("PersonID"), row.Item("StartDate"), row.Item("PassDate"), HPer, ccMStop.Value.AddDays(-1), 0, row, 0)
                    cling = 0
                    cling = Dcul1
                    Tan1(4) = Val(row.Item("Move_Annal_D") & "")
                    Xy = Val(row.Item("Move_Annal_H") & "") * 60 + Val(row.Item("Move_Annal_M") & "")
                    cling = cling + Xy + Val((Tan1(4)) * HPer) 'ชั่วโมงที่้ต้องการ

                End If
                Tan1(4) = cling \ HPer
                Xy = cling Mod HPer
                Tan1(4) = Tan1(4) & "-" & Xy \ 60 & ":" & Xy Mod 60
            End If

            Try
                ds_Table.Tables("CKLSum").Clear()
                Reset()
            Catch ex As Exception

            End Try
            sqlStr = ""
            ' With TextBox2 filled, rows whose Year_ equals the window start year are also
            ' counted. This fragment is built in sqlStr first and then placed inside the
            ' parentheses of the date-range test.
            If Not TextBox2.Text = "" Then
                sqlStr = "  OR  TAP_ALLLEAVE.Year_='" & dmstartcal(1).Year & "'  "
            End If
            ' Leave taken is the sum of LeaveI1 and LeaveD1 from the window start through the stop
            ' date. A SUM with no matching rows yields nulls, which Val turns into 0.
            sqlStr = "SELECT sum(LeaveI1) as L1,sum(LeaveD1) as D1  FRom TAP_ALLLEAVE Where PersonID=" & row.Item("personid") & " and  (TAP_ALLLEAVE.WorkDay BETWEEN '" & ConvertDate(dmstartcal(1)) & "' AND '" & ConvertDate(ccMStop.Value) & "'  " & sqlStr & " ) "
            da_Table.GetDataset(ds_Table, sqlStr, "CKLSum", False)
            If ds_Table.Tables("CKLSum").Rows.Count > 0 Then
                Tan1(5) = Val(ds_Table.Tables("CKLSum").Rows(0).Item("L1") & "") + Val(ds_Table.Tables("CKLSum").Rows(0).Item("D1") & "")
            End If
            ' CKL1 keeps the raw minutes for the balance, while Tan1(5) becomes the display
            ' string; 1000 minutes at HPer 480 shows "2-0:40".
            CKL1 = Val(Tan1(5) & "")
            Xy = CKL1
            Tan1(5) = Val(Tan1(5)) \ HPer
            Xy = Xy Mod HPer
            Tan1(5) = Tan1(5) & "-" & Xy \ 60 & ":" & Xy Mod 60

            ' For TypeProcess 41, an employee who started within the year before the stop date
            ' gets the carried amount from CalSummer_GALRAVIO up to the end of the previous year,
            ' and that amount is also the carry cap Dcul. Other employees cap at New_Annal days,
            ' hours and minutes converted to minutes.
            If LoginTime.TypeProcess = 41 Then
                dmEndYear = New Date(ccMStop.Value.Year, 12, 31)
                If row.Item("startDate") > ccMStop.Value.AddYears(-1).Date And row.Item("startDate") < dmEndYear.Date Then
                    dmEndYear = dmEndYear.AddYears(-1)
                    Tan1(4) = CalSummer_GALRAVIO(HPer, row.Item("PersonID"), dmEndYear)
                    cling = Tan1(4)
                    Tan1(4) = cling \ HPer
                    Xy = cling Mod HPer
                    Tan1(4) = Tan1(4) & "-" & Xy \ 60 & ":" & Xy Mod 60
                    Dcul = cling
                Else
                    Dcul = Val(row.Item("New_Annal_D") & "") * HPer
                    Dcul = Dcul + Val(row.Item("New_Annal_H") & "") * 60
                    Dcul = Dcul + Val(row.Item("New_Annal_M") & "")
                End If
            Else
                ' TypeProcess 138 and 83 recompute the carried total from CalSummer_Bang or
                ' CalSummer_TordeRel for employees who started in the year before the stop year.
                If LoginTime.TypeProcess = 138 Then
                    Dim tmpyear_start As Date = row.Item("StartDate")
                    If tmpyear_start.Year = ccMStop.Value.Year - 1 Then
                        Xy = 0
                        cling = 0
                        cling = CalSummer_Bang(row.Item("PersonID"), row.Item("StartDate"), row.Item("PassDate"), HPer, ccMStop.Value.AddDays(-1), 1, row)
                        Tan1(4) = 0
                        Xy = 0
                        cling = cling + Xy + Val((Tan1(4)) * HPer)
                        Tan1(4) = cling \ HPer
                        Xy = cling Mod HPer
                        Tan1(4) = Tan1(4) & "-" & Xy \ 60 & ":" & Xy Mod 60
                    End If
                End If
                Select Case LoginTime.TypeProcess
                    Case 83
                        Dim tmpyear_start As Date = row.Item("StartDate")
                        If tmpyear_start.Year = ccMStop.Value.Year - 1 Then
                            Xy = 0
                            cling = 0
                            cling = CalSummer_TordeRel(row.Item("PersonID"), row.Item("StartDate"), row.Item("PassDate"), HPer, ccMStop.Value.AddDays(-1), 1, row)
                            Tan1(4) = 0
                            Xy = 0
                            cling = cling + Xy + Val((Tan1(4)) * HPer)
                            Tan1(4) = cling \ HPer
                            Xy = cling Mod HPer
                            Tan1(4) = Tan1(4) & "-" & Xy \ 60 & ":" & Xy Mod 60
                        End If
                End Select

                ' Dcul is the maximum that may be carried forward: the matching band's txN days
                ' times HPer. Band 3 with txN3 "5" and HPer 480 gives 2400; with no matching band
                ' it stays 0.
                Dcul = 0

                N = 1
                If Val(Tan1(2)) >= Val((AGS(1 - N).text)) And Val(Tan1(2)) < Val((AGE(1 - N).text)) Then
                    Dcul = CInt(Val((txN1.Text) & "") * HPer)
                ElseIf Val(Tan1(2)) >= Val((AGS(2 - N).text)) And Val(Tan1(2)) < Val((AGE(2 - N).text)) Then
                    Dcul = CInt(Val((txN2.Text) & "") * HPer)
                ElseIf Val(Tan1(2)) >= Val((AGS(3 - N).text)) And Val(Tan1(2)) < Val((AGE(3 - N).text)) Then
                    Dcul = CInt(Val((txN3.Text) & "") * HPer)
                ElseIf Val(Tan1(2)) >= Val((AGS(4 - N).text)) And Val(Tan1(2)) < Val((AGE(4 - N).text)) Then
                    Dcul = CInt(Val((txN4.Text) & "") * HPer)
                ElseIf Val(Tan1(2)) >= Val((AGS(5 - N).text)) And Val(Tan1(2)) < Val((AGE(5 - N).text)) Then
                    Dcul = CInt(Val((txN5.Text) & "") * HPer)
                ElseIf Val(Tan1(2)) >= Val((AGS(6 - N).text)) And Val(Tan1(2)) < Val((AGE(6 - N).text)) Then
                    Dcul = CInt(Val((txN6.Text) & "") * HPer)
                ElseIf Val(Tan1(2)) >= Val((AGS(7 - N).text)) And Val(Tan1(2)) < Val((AGE(7 - N).text)) Then
                    Dcul = CInt(Val((txN7.Text) & "") * HPer)
                ElseIf Val(Tan1(2)) >= Val((AGS(8 - N).text)) And Val(Tan1(2)) < Val((AGE(8 - N).text)) Then
                    Dcul = CInt(Val((txN8.Text) & "") * HPer)
                ElseIf Val(Tan1(2)) >= Val((AGS(9 - N).text)) And Val(Tan1(2)) < Val((AGE(9 - N).text)) Then
                    Dcul = CInt(Val((txN9.Text) & "") * HPer)
                ElseIf Val(Tan1(2)) >= Val((AGS(10 - N).text)) And Val(Tan1(2)) < Val((AGE(10 - N).text)) Then
                    Dcul = CInt(Val((txN10.Text) & "") * HPer)
                ElseIf Val(Tan1(2)) >= Val((AGS(11 - N).text)) And Val(Tan1(2)) < Val((AGE(11 - N).text)) Then
                    Dcul = CInt(Val((txN11.Text) & "") * HPer)
                ElseIf Val(Tan1(2)) >= Val((AGS(12 - N).text)) And Val(Tan1(2)) < Val((AGE(12 - N).text)) Then
                    Dcul = CInt(Val((txN12.Text) & "") * HPer)
                End If
            End If

            ' CkV(0) holds the minutes carried forward and CkV(1) the minutes to be paid back.
            Dim CkV(2) As Integer

            ' L1 is the remaining balance in minutes (carried total minus leave taken), shown in
            ' Tan1(7).
            L1 = cling - CKL1
            Salary = 0
            Xy = L1
            Tan1(7) = Val(Xy & "") \ HPer
            Xy = Xy Mod HPer
            Tan1(7) = Tan1(7) & "-" & Xy \ 60 & ":" & Xy Mod 60

            ' With a negative balance or no carry cap, nothing is carried. Unless a branch below
            ' sets CkV(1), the Select at the end fills it from L1.
            If L1 < 0 Or Dcul = 0 Then
                CkV(0) = 0
                CkV(1) = 0
                If LoginTime.TypeProcess = EmName_VB.P18_BELMETEC Then 'จำกัดวันสิทธิพัก

                    ' BELMETEC: TextBox1 is a number of days that must be taken. If CKL1 falls
                    ' short, the shortfall is cut from the payout and recorded in Cule. With
                    ' TextBox1 6, HPer 480, CKL1 1920 and L1 2400, the shortfall is 960, CkV(1) =
                    ' 1440 and Cule is "2-0:0".
                    If CKL1 >= (Val(TextBox1.Text) * HPer) Then
                        CkV(0) = 0
                        CkV(1) = L1
                    Else
                        CkV(0) = 0
                        CkV(1) = CInt(L1 - ((Val(TextBox1.Text) * HPer) - CKL1))
                        Xy = CInt(Val(TextBox1.Text) * HPer - CKL1)
                        Cule = Val(Xy & "") \ HPer
                        Xy = Xy Mod HPer
                        Cule = Cule & "-" & Xy \ 60 & ":" & Xy Mod 60
                    End If
                End If

                ' Telnenex pays whole days of L1 only, at salary/txt_MD for monthly staff and at
                ' Salary itself for the rest. 30000/30 with L1 1500 and HPer 480 gives 3 days ×
                ' 1000 = 3000.
                If LoginTime.TypeProcess = EmName_VB.P82_Telnenex Then 'เงินเดือน/30*สิทธิ์พัก
                    CkV(0) = 0
                    CkV(1) = L1
                    If L1 > 0 Then
                        If Trim(row.Item("TypeProcessSalary") & "") = "M" Then
                            Salary = Val((row.Item("Salary") & "")) / Val(txt_MD.Text)
                            Salary = (L1 \ HPer) * Salary
                        Else
                            Salary = Val((row.Item("Salary") & ""))
                            Salary = (L1 \ HPer) * Salary
                        End If
                    End If
                End If
                ' TypeProcess 25 pays the same day rate plus a food allowance per whole day, from
                ' txt_MFood or txt_DFood.
                If LoginTime.TypeProcess = 25 Then 'เงินเดือน/30*สิทธิ์พัก + เบี้ยเลี้ยง
                    CkV(0) = 0
                    CkV(1) = L1
                    If L1 > 0 Then
                    If Trim(row.Item("TypeProcessSalary") & "") = "M" Then
                        Salary = Val((row.Item("Salary") & "")) / Val(txt_MD.Text)
                        Salary = (L1 \ HPer) * Salary
                        Salary = ((L1 \ HPer) * Val(txt_MFood.Text)) + Salary
                    Else
                        Salary = Val((row.Item("Salary") & ""))
                        Salary = (L1 \ HPer) * Salary
                        Salary = ((L1 \ HPer) * Val(txt_DFood.Text)) + Salary
                    End If
                    End If
                End If


            Else
                ' Within the cap, the balance up to Dcul is carried and only the excess is paid.
                ' L1 3000 with Dcul 2400 carries 2400 and pays 600; when L1 is at or below Dcul,
                ' everything is carried.
                If L1 > Dcul Then
                    CkV(0) = Dcul
                    CkV(1) = L1 - Dcul
                Else
                    CkV(0) = L1
                End If
            End If
            Xy = CkV(0)
            Tan1(6) = Val(Xy & "") \ HPer
            Xy = Xy Mod HPer
            Tan1(6) = Tan1(6) & "-" & Xy \ 60 & ":" & Xy Mod 60

            ' BELMETEC prices the paid minutes from CalIncomeOT; for monthly staff that income is
            ' first divided by LoginTime.D_PM, then by HPer to get a per-minute rate.
            If LoginTime.TypeProcess = EmName_VB.P18_BELMETEC Then
                If CkV(1) > 0 Then
                    If Trim(row.Item("TypeProcessSalary") & "") = "M" Then
                        Salary = CkV(1) * (CalIncomeOT(row.Item("PersonID")) / LoginTime.D_PM / HPer)
                    Else
                        Salary = CkV(1) * (CalIncomeOT(row.Item("PersonID")) / HPer)
                    End If


                End If
            End If

            ' Apex reads the refund amount (D1 days, D2 hours, D3 minutes) from TMP_ApecSummer for
            ' the stop year, and carries the rest of L1. With HPer 480 and D1 2, L1 1200 refunds
            ' 960 and carries 240; L1 600 gives Dcul -360, so the refund drops to 600 and nothing
            ' is carried.
            If LoginTime.TypeProcess = EmName_VB.P128_Apex Then '--ซัมเมอร์
                Cule = 0
                If L1 > 0 Then
                    Try
                        ds_Table.Tables("CkTMP_ApecSummer").Clear()
                    Catch ex As Exception
                    End Try
                    sqlStr = "select  D1,D2,D3 From TMP_ApecSummer Where personid=" & row.Item("PersonID") & " and  Y=" & ccMStop.Value.Year
                    da_Table.GetDataset(ds_Table, sqlStr, "CkTMP_ApecSummer", False)
                    If ds_Table.Tables("CkTMP_ApecSummer").Rows.Count > 0 Then
                        Cule = Val(ds_Table.Tables("CkTMP_ApecSummer").Rows(0).Item("D1") & "")
                        Tan(1) = Val(ds_Table.Tables("CkTMP_ApecSummer").Rows(0).Item("D2") & "")
                        Tan(2) = Val(ds_Table.Tables("CkTMP_ApecSummer").Rows(0).Item("D3") & "")
                    End If

                    Dcul = L1 - (Val(Cule) * HPer + Val(Tan(1) * 60) + Val(Tan(2)))
                    CkV(1) = (Val(Cule) * HPer + Val(Tan(1) * 60) + Val(Tan(2)))
                    If Dcul < 0 Then
                        CkV(1) = CkV(1) + Dcul
                        Dcul = 0

                    End If
                    If CkV(1) <= 0 Then
                        CkV(1) = 0
                    End If

                    If CkV(1) > 0 Then
                        CdDoy = " คืนเงิน(วัน) " & CkV(1) \ HPer & "-" & (CkV(1) Mod HPer) \ 60 & ":" & CkV(1) Mod HPer Mod 60 & "  "
                    End If
                    ' The memo lists the total balance, the refund and the carried amount, each
                    ' written as days-hours:minutes.
                    CdDoy = " คงเหลือทั้งหมด  " & L1 \ HPer & "-" & (L1 Mod HPer) \ 60 & ":" & L1 Mod HPer Mod 60 & " " & CdDoy
                    CdDoy = CdDoy & " สะสม  " & Dcul \ HPer & "-" & (Dcul Mod HPer) \ 60 & ":" & Dcul Mod HPer Mod 60 & " "

                    Tan1(6) = Dcul \ HPer & "-" & (Dcul Mod HPer) \ 60 & ":" & Dcul Mod HPer Mod 60
                    If CkV(1) > 0 Then
                        If Trim(row.Item("TypeProcessSalary") & "") = "M" Then
                            Salary = Val((row.Item("Salary") & "")) / Val(txt_MD.Text)
                        Else
                            Salary = Val((row.Item("Salary") & ""))
                        End If
                        Salary = CkV(1) * (Salary / HPer)
                    End If

                End If
            End If

            If LoginTime.TypeProcess = EmName_VB.P233_New_work_Out Then
                CdDoy = ""
                ' Each year over Beltalio_1 adds Beltalio_2 days, capped at Beltalio_3. With 8 years,
                ' Beltalio_1 5, Beltalio_2 1 and a base of 10, the total is 13.
                If Val(Tan1(2)) >= Val((Beltalio_1.Text) & "") Then '---เบี้ยเลี้ยง
                    If Val(Tan1(2)) - Val((Beltalio_1.Text) & "") > 0 Then
                        CdDoy = CdDoy & "[เพิ่มพักร้อน " & Tan1(3) & " + " & ((Val(Tan1(2)) - Val((Beltalio_1.Text) & "")) * Val((Beltalio_2.Text) & "")) & "]"
                        Tan1(3) = Tan1(3) + ((Val(Tan1(2)) - Val((Beltalio_1.Text) & "")) * Val((Beltalio_2.Text) & ""))
                        If Tan1(3) > Val((Beltalio_3.Text) & "") Then
                            Tan1(3) = Val((Beltalio_3.Text) & "")
                        End If
                    End If
                End If

                ' New_work_Out carries nothing and pays back the whole positive balance at the
                ' daily rate per minute.
                Cule = 0
                If L1 > 0 Then
                    '-----งดเบี้ยเลี้ยง
                    Dcul = 0
                    CkV(1) = L1
                    If CkV(1) <= 0 Then
                        CkV(1) = 0
                    End If
                    If CkV(1) > 0 Then
                        CdDoy = CdDoy & " คืนเงิน(วัน) " & CkV(1) \ HPer & "-" & (CkV(1) Mod HPer) \ 60 & ":" & CkV(1) Mod HPer Mod 60 & "  "
                    End If

                    Tan1(6) = Dcul \ HPer & "-" & (Dcul Mod HPer) \ 60 & ":" & Dcul Mod HPer Mod 60
                    '---เงินคืน

                    If CkV(1) > 0 Then
                        If Trim(row.Item("TypeProcessSalary") & "") = "M" Then
                            Salary = Val((row.Item("Salary") & "")) / Val(txt_MD.Text)
                        Else
                            Salary = Val((row.Item("Salary") & ""))
                        End If
                        Salary = CkV(1) * (Salary / HPer)
                    End If
                End If
            End If

            ' TypeProcess 91 zeroes the entitlement when PassDate is after the stop date.
            If LoginTime.TypeProcess = 91 Then
                If row.Item("PassDate").date > ccMStop.Value.Date Then
                    Tan1(3) = 0
                End If
            End If

            ' For 235/236 with PassDate on or after the stop date, the carried display is replaced
            ' by CalSummer_RallaFen in mode 2.
            If LoginTime.TypeProcess = 235 Or LoginTime.TypeProcess = 236 Then
                If row.Item("PassDate").date >= ccMStop.Value.Date Then
                    Xy = 0
                    Xy = CalSummer_RallaFen(row.Item("PersonID"), row.Item("StartDate"), row.Item("PassDate"), HPer, ccMStop.Value.AddDays(-1), 2, row, 0)
                    Tan1(6) = Val(Xy & "") \ HPer
                    Xy = Xy Mod HPer
                    Tan1(6) = Tan1(6) & "-" & Xy \ 60 & ":" & Xy Mod 60

                End If

            End If
            ' The listed processes keep the amounts their own branches set, and 351 also zeroes
            ' the entitlement. Every other process pays back CkV(1), or L1 when CkV(1) is 0, with
            ' negatives clamped to 0. Salary 30000, txt_MD 30, HPer 480 and 960 minutes give
            ' 1000/480 × 960 = 2000.
            Select Case LoginTime.TypeProcess
                Case EmName_VB.P18_BELMETEC
                    '----ลดเงินเดือน และ ลงโอทีได้
                Case EmName_VB.P82_Telnenex '---ลดเงินเดือน และ ลงโอทีไม่ได้
                Case 25
                Case EmName_VB.P128_Apex
                Case EmName_VB.P233_New_work_Out
                Case 91, 235, 108
                Case 351 '--ไม่ปัดวันลา บันทึกความง่วงอย่างเดียว 18/11/2558
                    Tan1(3) = 0
                Case Else
                    Cule = ""
                    If CkV(1) = 0 Then
                        CkV(1) = L1
                    End If
                    If CkV(1) <= 0 Then
                        CkV(1) = 0
                    End If

                    If CkV(1) > 0 Then
                        CdDoy = CdDoy & " คืนเงิน(วัน) " & CkV(1) \ HPer & "-" & (CkV(1) Mod HPer) \ 60 & ":" & CkV(1) Mod HPer Mod 60 & "  "
                    End If
                    '------------------------
                    If CkV(1) > 0 Then
                        Cule = Val(CkV(1) & "") \ HPer
                        RemMin = CkV(1) Mod HPer
                        Cule = Cule & "-" & RemMin \ 60 & ":" & RemMin Mod 60
                        If Trim(row.Item("TypeProcessSalary") & "") = "M" Then
                            Salary = Val((row.Item("Salary") & "")) / Val(txt_MD.Text)
                        Else
                            Salary = Val((row.Item("Salary") & ""))
                        End If
                        Salary = CkV(1) * (Salary / HPer)
                    End If
            End Select

            ' Each employee's insert runs on a new connExecute object with its own transaction, so
            ' rows written before a failure stay committed.
            cExecute = Nothing
            cExecute = New connExecute("")
            cExecute.BeginTransaction()

            ' Values are added below in the same order as this column list, from @p1 to @p15.
            cmdsqlStr = " INSERT INTO TAP_SUMMER (PersonID,Age_P,Day_P,Month_P,NewSummer,OldSummer,UserSumer," & _
            "MoveSummer,TotalMoveSummer,TTotalMoveSummer,CutL1,TotalSalaryPay,Memo_,TmpData1,TmpData2) VALUES(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)  "
            ' The monthly table keeps the year in Y_ instead of the two spare fields.
            If SummerTable <> "TAP_SUMMER" Then cmdsqlStr = " INSERT INTO " & SummerTable & " (PersonID,Age_P,Day_P,Month_P,NewSummer,OldSummer,UserSumer," & _
                "MoveSummer,TotalMoveSummer,TTotalMoveSummer,CutL1,TotalSalaryPay,Memo_,Y_) VALUES(?,?,?,?,?,?,?,?,?,?,?,?,?,?)  "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.sqlParameter_Value("@p1", "NM", row.Item("PersonID"))
            cExecute.sqlParameter_Value("@p2", "DO", Val(Tan1(2)))
            cExecute.sqlParameter_Value("@p3", "I", Val(Tan1(0)))
            ' Month_P takes the month of the base date itself, not the shifted cycle month in
            ' Tan1(1).
            If RDStart.Checked = True Then
                cExecute.sqlParameter_Value("@p4", "I", Month(row.Item("StartDate")))
            Else
                cExecute.sqlParameter_Value("@p4", "I", Month(row.Item("PassDate")))
            End If
            ' TypeProcess 139 passes @p4 a second time with the month rounded from day 16,
            ' matching the rounding used for its service years.
            If LoginTime.TypeProcess = 139 Then
                If RDStart.Checked Then
                    dm1date = New Date(row.Item("StartDate").Year, row.Item("StartDate").month, 1)
                    If row.Item("StartDate").day >= 16 Then
                        dm1date = dm1date.AddMonths(1)
                    End If
                Else
                    dm1date = New Date(row.Item("PassDate").Year, row.Item("PassDate").month, 1)
                    If row.Item("PassDate").day >= 16 Then
                        dm1date = dm1date.AddMonths(1)
                    End If
                End If

                cExecute.sqlParameter_Value("@p4", "I", dm1date.Month)
            End If

            ' The entitlement is stored as a number; the carried, taken, kept and balance amounts
            ' are stored as "days-hours:minutes" strings.
            cExecute.sqlParameter_Value("@p5", "F", Val(Tan1(3)))
            cExecute.sqlParameter_Value("@p6", "NV", Tan1(4) & "")


            cExecute.sqlParameter_Value("@p7", "NV", Tan1(5) & "")
            cExecute.sqlParameter_Value("@p8", "NV", Tan1(6) & "")

            ' The paid-back amount is stored as raw minutes, not in the days-hours:minutes form.
            cExecute.sqlParameter_Value("@p9", "NV", CkV(1) & "")
            cExecute.sqlParameter_Value("@p10", "NV", Tan1(7) & "")
            cExecute.sqlParameter_Value("@p11", "NV", Cule & "")
            '-----อาจม่กระทบ comma

            Salary = Val(Salary & "")
            ' The payout is formatted with the CkDigi pattern before it is passed as a float.
            cExecute.sqlParameter_Value("@p12", "F", Format(Salary, CkDigi))
            cExecute.sqlParameter_Value("@p13", "NV", CdDoy)
            ' TAP_SUMMER gets Tan(1) and Tan(2) in its two spare fields; these are "0" unless the
            ' Apex branch read them from TMP_ApecSummer.
            If SummerTable = "TAP_SUMMER" Then
                cExecute.sqlParameter_Value("@p14", "NV", Tan(1))
                cExecute.sqlParameter_Value("@p15", "NV", Tan(2))
            Else
                cExecute.sqlParameter_Value("@p14", "I", ccMStop.Value.Year)
            End If
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
            cExecute = Nothing
            RoWCont_Age(1) += 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                ' The bar shows the share of employees written so far; 3 of 12 gives 25.
                XtraProgressBar1.BarValue = Int(RoWCont_Age(1) / RoWCont_Age(0) * 100)
                XtraProgressBar1.TextBegin = row.Item("NName") & "..."
                XtraProgressBar1.BarPerformStep(False)
            End If
            '==================================================================================
JumpEmp:

            ' Skipped employees reach this label without an insert, and DoEvents lets the form
            ' repaint between employees.
            Application.DoEvents()

        Next
        ' The message comes after the loop has ended, and the two progress group boxes are hidden
        ' again.
        MessageBox.Show(TMsg.ประมวลผลวันทำงานเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        xgp1.Visible = False
        xgp2.Visible = False
    End Sub


End Class
