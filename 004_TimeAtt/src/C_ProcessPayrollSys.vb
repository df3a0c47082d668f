' Computes one person's pay for a given year, month and pay period and stores it as one
' PRT_Payment row per income or deduction code. Process_Paryoll drives the whole run. It loads the
' person and their pay settings, deletes earlier results for that period, copies the attendance
' summary from TAP_TimeSheet into PRT_TimeSheet and reads it back, then calls the calculation
' routines in a fixed order. Each routine appends a row to the in-memory PRT_Payment table and
' adds its amount to TotalNet or subtracts it. CalNet adds the net row, SavePayment inserts every
' row, and any amount in PRT_Payment_Temp for a code replaces the calculated one.
Imports ClosedXML.Excel

''' <summary>
''' Callers set V_Year, V_Month and V_Period, then call Process_Paryoll once per person. All
''' intermediate results live in instance fields, so calls on one instance must not overlap.
''' </summary>
Public Class C_ProcessPayrollSys

    ''' <summary>
    ''' Text keys of the pay run, used in every query, delete and insert. V_Period must read as 1 to
    ''' 5, otherwise Process_Paryoll returns at once; it also chooses which PRT_DataPay.PeriodN flag
    ''' must be 1.
    ''' </summary>
    Public V_Year, V_Month, V_Period As String
    ''' <summary>
    ''' Set from the argument of Process_Paryoll and used as the person filter in every query,
    ''' delete and insert of the class.
    ''' </summary>
    Private V_PersonID As Double
    ''' <summary>
    ''' Base rate from PNT_Person.Salary, set by CalSalary. It is a monthly amount when
    ''' TypeProcessSalary is "M" and is used per day otherwise. Later routines derive hourly rates
    ''' from it, and SavePayment copies it onto every row.
    ''' </summary>
    Public V_Salary As Double
    ''' <summary>
    ''' Filled from the person row by CalSalary; public, so they can be read after Process_Paryoll
    ''' returns.
    ''' </summary>
    Public V_TotalPeriod, V_MaxPeriod As Integer
    ''' <summary>
    ''' Working dataset shared by the routines. It holds the Person, PRT_Payment, PRT_Amount,
    ''' PRT_TimeSheet and PRT_Payment_Temp tables, and each is cleared and refilled before reuse.
    ''' </summary>
    Dim ds_Table As System.Data.DataSet = New System.Data.DataSet
    ''' <summary>
    ''' Fills ds_Table. daDataPerson and dsDataPerson below are a separate pair used only for the
    ''' TAP_TimeSheet source rows.
    ''' </summary>
    Private da_Table As Mydata = New Mydata(adoConn, "", "")
    Dim daDataPerson As Mydata = New Mydata(adoConn, "", "")
    Dim dsDataPerson As System.Data.DataSet = New System.Data.DataSet

    ''' <summary>
    ''' Row being built. Each calculation routine points it at a fresh PRT_Payment row, and the loop
    ''' in SavePayment reuses it as its loop variable.
    ''' </summary>
    Dim dr As DataRow
    ''' <summary>
    ''' Organisation and position names and codes, cached from the person row by Process_Paryoll and
    ''' copied onto every saved payment row.
    ''' </summary>
    Dim TmpCmb1, TmpCmb2, TmpCmb3, TmpCmb4, TmpCmb5, TmpCmb6, TmpPos As String
    Dim TmpCmb1Code, TmpCmb2Code, TmpCmb3Code, TmpCmb4Code, TmpCmb5Code, TmpCmb6Code, TmpPosCode As String
    ''' <summary>
    ''' Per OT tier 1 to 6: hours, minutes and amount summed over the N, WH and H columns of one
    ''' TAP_TimeSheet row in SaveDataTimeSheet, with whole hours carried out of the minutes.
    ''' </summary>
    Dim OT1H, OT2H, OT3H, OT4H, OT5H, OT6H As Double
    Dim OT1M, OT2M, OT3M, OT4M, OT5M, OT6M As Double
    Dim OT1B, OT2B, OT3B, OT4B, OT5B, OT6B As Double
    Dim x As Integer

    ''' <summary>
    ''' The person row and the copied PRT_TimeSheet row. Every calculation routine reads both, so
    ''' they must be set before CalSalary runs.
    ''' </summary>
    Dim drEmp As DataRow
    Dim drDay As DataRow
    ''' <summary>
    ''' Running net pay. Income codes add their rounded amounts and deduction codes subtract theirs.
    ''' It is reset at the start of each Process_Paryoll call.
    ''' </summary>
    Dim TotalNet As Double = 0
    ''' <summary>
    ''' Processes one person for the period in V_Year, V_Month and V_Period, and the order of steps
    ''' matters. The delete must come before the existing-row check, SaveDataTimeSheet must run
    ''' before PRT_TimeSheet is read back, and CalSalary must come first among the calculations
    ''' because it sets V_Salary. Nothing is written if the period is outside 1 to 5, the person is
    ''' not found or no time sheet row exists. In the last case the earlier delete has already taken
    ''' effect.
    ''' </summary>
    Sub Process_Paryoll(ByVal personID As Double)
        V_PersonID = personID
        TotalNet = 0
        Dim wh_Period As String
        ' Val turns the period text into a number, so " 2" and "2" both pick Period2. Any other
        ' value ends the call before anything is read or deleted.
        Select Case Val(V_Period)
            Case 1
                wh_Period = " and PRT_DataPay.Period1=1 "
            Case 2
                wh_Period = " and PRT_DataPay.Period2=1 "
            Case 3
                wh_Period = " and PRT_DataPay.Period3=1 "
            Case 4
                wh_Period = " and PRT_DataPay.Period4=1 "
            Case 5
                wh_Period = " and PRT_DataPay.Period5=1 "
            Case Else
                Exit Sub
        End Select

        sqlStr = ""
        Try
            ' On the first call the dataset has no Person table, so the indexer returns Nothing
            ' and Clear throws; the empty Catch ignores this. Every reload in the class uses the
            ' same guard.
            ds_Table.Tables("Person").Clear()
        Catch ex As Exception
        End Try
        ' Columns come from the shared sqlPersonName and sqlForm fragments, plus salary type,
        ' salary and all PRT_DataPay columns. L_Wh adds the login-wide filter and the person and
        ' period-flag conditions follow it, so a person outside that filter or without the period
        ' flag yields no row.
        sqlStr = M_Declared.LoginTime.sqlPersonName + " ,PNT_Person.TypeProcessSalary  ,PNT_Person.Salary , PRT_DataPay.*  " + M_Declared.LoginTime.sqlForm + "  INNER JOIN  PRT_DataPay ON  PNT_Person.PersonID =  PRT_DataPay.PersonID  "
        sqlStr = sqlStr & "   " & LoginTime.L_Wh & " and PNT_Person.PersonID = " & V_PersonID & wh_Period & " Order by PNT_Person.PersonCode "
        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)
        ' With no matching row, nothing is deleted or written for this person.
        If ds_Table.Tables("Person").Rows.Count <= 0 Then Exit Sub

        ' Only the first row is used. The & "" turns a DBNull field into empty text, so the cached
        ' strings never hold Nothing.
        drEmp = ds_Table.Tables("Person").Rows(0)
        TmpCmb1 = ds_Table.Tables("Person").Rows(0).Item("Cmb1NameT") & ""
        TmpCmb2 = ds_Table.Tables("Person").Rows(0).Item("Cmb2NameT") & ""
        TmpCmb3 = ds_Table.Tables("Person").Rows(0).Item("Cmb3NameT") & ""
        TmpCmb4 = ds_Table.Tables("Person").Rows(0).Item("Cmb4NameT") & ""
        TmpCmb5 = ds_Table.Tables("Person").Rows(0).Item("Cmb5NameT") & ""
        TmpCmb6 = ds_Table.Tables("Person").Rows(0).Item("Cmb6NameT") & ""
        TmpPos = ds_Table.Tables("Person").Rows(0).Item("PositionNameT") & ""
        TmpCmb1Code = ds_Table.Tables("Person").Rows(0).Item("Cmb1Code") & ""
        TmpCmb2Code = ds_Table.Tables("Person").Rows(0).Item("Cmb2Code") & ""
        TmpCmb3Code = ds_Table.Tables("Person").Rows(0).Item("Cmb3Code") & ""
        TmpCmb4Code = ds_Table.Tables("Person").Rows(0).Item("Cmb4Code") & ""
        TmpCmb5Code = ds_Table.Tables("Person").Rows(0).Item("Cmb5Code") & ""
        TmpCmb6Code = ds_Table.Tables("Person").Rows(0).Item("Cmb6Code") & ""
        TmpPosCode = ds_Table.Tables("Person").Rows(0).Item("PositionCode") & ""

        ' Removes this period's PRT_Payment and PRT_TimeSheet rows first, so the rerun starts from
        ' empty tables.
        Dele_()

        Try
            ds_Table.Tables("PRT_Payment").Clear()
        Catch ex As Exception
        End Try
        ' Besides feeding the check below, this fill gives ds_Table an empty PRT_Payment table
        ' with the database columns. Every NewRow call in the calculation routines depends on that
        ' schema.
        sqlStr = "Select * From  PRT_Payment Where  PersonID=" & V_PersonID & "  and PayYear='" & SqlText(Trim(V_Year)) & "'  and PayMonth='" & SqlText(Trim(V_Month)) & "' and  PayPeriod ='" & SqlText(Trim(V_Period)) & "'"
        da_Table.GetDataset(ds_Table, sqlStr, "PRT_Payment", False)
        ' Dele_ has just deleted these rows, so rows remain only if that delete was rolled back.
        ' The run then stops and leaves the stored rows as they are.
        If ds_Table.Tables("PRT_Payment").Rows.Count > 0 Then Exit Sub

        ' Rebuilds PRT_TimeSheet from TAP_TimeSheet; the read-back below sees what it inserted.
        SaveDataTimeSheet()

        Try
            ds_Table.Tables("PRT_TimeSheet").Clear()
        Catch ex As Exception
        End Try
        ' Reads back the rows SaveDataTimeSheet just inserted. Each OT tier here already holds
        ' minutes below 60.
        sqlStr = "Select * From  PRT_TimeSheet Where  PersonID=" & V_PersonID & "  and TSYear='" & SqlText(Trim(V_Year)) & "'  and TSMonth='" & SqlText(Trim(V_Month)) & "' and  TSPeriod ='" & SqlText(Trim(V_Period)) & "'"
        da_Table.GetDataset(ds_Table, sqlStr, "PRT_TimeSheet", False)
        ' Without a time sheet row no payment rows are built, and the person's earlier rows are
        ' already gone.
        If ds_Table.Tables("PRT_TimeSheet").Rows.Count > 0 Then
            ' Only the first time sheet row feeds the calculation, even if SaveDataTimeSheet
            ' copied several.
            drDay = ds_Table.Tables("PRT_TimeSheet").Rows(0)
            '**************คำนวณฐานเงินเดือน***********
            CalSalary()
            '-- คำนวณ OT-------
            CalOT()
            '-- คำนวณ Form จ่ายตามจริง----
            Cal_Shift()
            '-- คำนวณเบี้ยขยัน----
            PRT_AmountI()
            '**************คำนวณ Absent***********
            CalAbsent()
            '**************คำนวณวันลา***********
            CalLeave()
            '**************คำนวณสาย/ก่อน***********
            CalLate_Beforce()
            '-- คำนวณ ค่าตอบแทน ที่หักออก -----
            PRT_AmountD()
            '-- คำนวณ เงินได้สุทธิ----
            CalNet()
            ' All rows built above are inserted in one pass, and only after the net row exists.
            SavePayment()
        End If
    End Sub
    ''' <summary>
    ''' Deduction code 64. Takes AmountMoney from the first matching PRT_Amount row for the person
    ''' and period, or 0 when there is none, lets a PRT_Payment_Temp value for 64 replace it, and
    ''' subtracts the rounded amount from TotalNet. Example: PRT_Amount 300 with no temp row gives a
    ''' 64 row of 300 and lowers TotalNet by 300. It runs after the other deductions and just before
    ''' CalNet.
    ''' </summary>
    Sub PRT_AmountD()
        Dim V_AmountD As Double = 0
        Dim tmpAmount As String
        Try
            ds_Table.Tables("PRT_Amount").Clear()
        Catch ex As Exception
        End Try
        ' Filters on code '64' plus person and period. The quoted values go through SqlText, and
        ' the numeric person ID is written in directly.
        sqlStr = "Select AmountMoney  From  PRT_Amount Where  IncomeAuto='64' and  PersonID=" & V_PersonID & "  and AmountYear='" & SqlText(Trim(V_Year)) & "'  and AmountMonth='" & SqlText(Trim(V_Month)) & "' and  AmountPeriod ='" & SqlText(Trim(V_Period)) & "'"
        da_Table.GetDataset(ds_Table, sqlStr, "PRT_Amount", False)
        ' Only the first matching row counts; further rows for the same code and period are
        ' ignored.
        If ds_Table.Tables("PRT_Amount").Rows.Count > 0 Then V_AmountD = ds_Table.Tables("PRT_Amount").Rows(0).Item("AmountMoney")

        dr = ds_Table.Tables("PRT_Payment").NewRow
        dr("IncomeAuto") = "64"
        ' The temp value wins whenever SavePaymentTmp returns a number, even 0, so a stored 0
        ' cancels the PRT_Amount value.
        tmpAmount = SavePaymentTmp(dr("IncomeAuto"))
        If tmpAmount <> "Null" Then
            V_AmountD = Val(tmpAmount)
        End If
        ' Format with the CkDigi pattern sets the rounding, and TotalNet uses that stored value.
        ' The net therefore equals the sum of the saved amounts.
        dr("Amount") = Format(V_AmountD, CkDigi)
        TotalNet = TotalNet - dr("Amount")
        ' ChkTax, ChkSSF and ChkPF are set to 0 on every row built in this class.
        dr("ChkTax") = 0
        dr("ChkSSF") = 0
        dr("ChkPF") = 0
        ds_Table.Tables("PRT_Payment").Rows.Add(dr)
    End Sub
    ''' <summary>
    ''' Income code 63, the mirror of PRT_AmountD: the same PRT_Amount lookup and temp override, but
    ''' the amount is added to TotalNet. It is called after Cal_Shift, so the rows in PRT_Payment
    ''' run A1 to A17, 63, E1 to E4, 64 and then A0.
    ''' </summary>
    Sub PRT_AmountI()
        Dim V_AmountD As Double = 0
        Dim tmpAmount As String
        Try
            ds_Table.Tables("PRT_Amount").Clear()
        Catch ex As Exception
        End Try
        ' Same query as PRT_AmountD, with code '63'.
        sqlStr = "Select AmountMoney  From  PRT_Amount Where  IncomeAuto='63' and  PersonID=" & V_PersonID & "  and AmountYear='" & SqlText(Trim(V_Year)) & "'  and AmountMonth='" & SqlText(Trim(V_Month)) & "' and  AmountPeriod ='" & SqlText(Trim(V_Period)) & "'"
        da_Table.GetDataset(ds_Table, sqlStr, "PRT_Amount", False)
        If ds_Table.Tables("PRT_Amount").Rows.Count > 0 Then V_AmountD = ds_Table.Tables("PRT_Amount").Rows(0).Item("AmountMoney")

        dr = ds_Table.Tables("PRT_Payment").NewRow
        dr("IncomeAuto") = "63"
        tmpAmount = SavePaymentTmp(dr("IncomeAuto"))
        If tmpAmount <> "Null" Then
            V_AmountD = Val(tmpAmount)
        End If
        dr("Amount") = Format(V_AmountD, CkDigi)
        TotalNet = TotalNet + dr("Amount")
        dr("ChkTax") = 0
        dr("ChkSSF") = 0
        dr("ChkPF") = 0
        ds_Table.Tables("PRT_Payment").Rows.Add(dr)
    End Sub

    ''' <summary>
    ''' Deletes the person's PRT_Payment rows for the period, then the PRT_TimeSheet rows, each in
    ''' its own transaction on a new connExecute. A failure rolls back only that statement and is
    ''' swallowed, so the second delete still runs. Process_Paryoll learns of a failed payment
    ''' delete only through its later row check.
    ''' </summary>
    Sub Dele_()
        ' cExecute is replaced with a new connExecute for each statement, so the two deletes never
        ' share a transaction.
        cExecute = New connExecute("")
        cExecute.BeginTransaction()
        Try
            ' With ? markers the parameters bind in the order they are added, so the
            ' sqlParameter_Value calls must follow the WHERE clause. The @p names are only labels.
            cmdsqlStr = "delete  PRT_Payment Where  PersonID=?  and PayYear=? and PayMonth=? and  PayPeriod =?  "

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.sqlParameter_Value("@p1", "NM", V_PersonID)
            cExecute.sqlParameter_Value("@p2", "NV", Trim(V_Year))
            cExecute.sqlParameter_Value("@p3", "NV", Trim(V_Month))
            cExecute.sqlParameter_Value("@p4", "NV", Trim(V_Period))
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try

        cExecute = New connExecute("")
        cExecute.BeginTransaction()
        Try
            ' Clearing PRT_TimeSheet lets SaveDataTimeSheet insert fresh rows without duplicating
            ' earlier ones.
            cmdsqlStr = "delete  PRT_TimeSheet Where  PersonID=?  and TSYear=? and TSMonth=? and  TSPeriod =?  "

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.sqlParameter_Value("@p1", "NM", V_PersonID)
            cExecute.sqlParameter_Value("@p2", "NV", Trim(V_Year))
            cExecute.sqlParameter_Value("@p3", "NV", Trim(V_Month))
            cExecute.sqlParameter_Value("@p4", "NV", Trim(V_Period))
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
    End Sub


    ''' <summary>
    ''' Copies each TAP_TimeSheet row for the person and period into PRT_TimeSheet, with one insert
    ''' and one transaction per row. Most columns pass through Val, so empty or DBNull values become
    ''' 0. The OT1H to OT6M and OT1B to OT6B totals are instead recomputed from the per-category OT
    ''' columns. A failed insert is rolled back and skipped, and the loop goes on to the next row.
    ''' </summary>
    Private Sub SaveDataTimeSheet()
        Try
            dsDataPerson.Tables("DataPerson").Clear()
        Catch ex As Exception
        End Try
        ' Month and period pass through Val here, so "03" is matched as '3'. The year is quoted
        ' text.
        sqlStr = " select * from TAP_TimeSheet  Where  TAP_TimeSheet.PersonID = " & V_PersonID & " and TAP_TimeSheet.TSPeriod = '" & Val(V_Period) & "' AND TAP_TimeSheet.TSMonth ='" & Val(V_Month) & "' AND TAP_TimeSheet.TSYear = '" & SqlText(Trim(V_Year)) & "' "
        daDataPerson.GetDataset(dsDataPerson, sqlStr, "DataPerson", False)
        ' When TAP_TimeSheet has no row, nothing is inserted and Process_Paryoll later finds no
        ' PRT_TimeSheet row.
        If dsDataPerson.Tables("DataPerson").Rows.Count > 0 Then
            For x = 0 To dsDataPerson.Tables("DataPerson").Rows.Count - 1

                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Each tier total adds the N, WH and H variants. Val on the value & "" turns
                ' DBNull into 0.
                OT1H = Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT1N_H") & "") + Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT1wh_H") & "") + Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT1h_H") & "")
                OT1M = Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT1N_M") & "") + Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT1WH_M") & "") + Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT1H_M") & "")
                OT1B = Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT1N_B") & "") + Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT1WH_B") & "") + Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT1H_B") & "")
                ' Moves whole hours out of the minute total. Example: minutes of 40, 30 and 0 sum
                ' to 70, so one hour is added and 70 Mod 60 leaves 10 minutes.
                OT1H = OT1H + Int(OT1M / 60)
                OT1M = OT1M Mod 60

                OT2H = Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT2N_H") & "") + Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT2wh_H") & "") + Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT2h_H") & "")
                OT2M = Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT2N_M") & "") + Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT2WH_M") & "") + Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT2H_M") & "")
                OT2B = Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT2N_B") & "") + Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT2WH_B") & "") + Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT2H_B") & "")
                OT2H = OT2H + Int(OT2M / 60)
                OT2M = OT2M Mod 60

                OT3H = Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT3N_H") & "") + Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT3wh_H") & "") + Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT3h_H") & "")
                OT3M = Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT3N_M") & "") + Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT3WH_M") & "") + Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT3H_M") & "")
                OT3B = Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT3N_B") & "") + Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT3WH_B") & "") + Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT3H_B") & "")
                OT3H = OT3H + Int(OT3M / 60)
                OT3M = OT3M Mod 60

                OT4H = Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT4N_H") & "") + Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT4wh_H") & "") + Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT4h_H") & "")
                OT4M = Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT4N_M") & "") + Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT4WH_M") & "") + Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT4H_M") & "")
                OT4B = Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT4N_B") & "") + Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT4WH_B") & "") + Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT4H_B") & "")
                OT4H = OT4H + Int(OT4M / 60)
                OT4M = OT4M Mod 60

                OT5H = Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT5N_H") & "") + Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT5wh_H") & "") + Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT5h_H") & "")
                OT5M = Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT5N_M") & "") + Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT5WH_M") & "") + Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT5H_M") & "")
                OT5B = Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT5N_B") & "") + Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT5WH_B") & "") + Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT5H_B") & "")
                OT5H = OT5H + Int(OT5M / 60)
                OT5M = OT5M Mod 60

                OT6H = Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT6N_H") & "") + Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT6wh_H") & "") + Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT6h_H") & "")
                OT6M = Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT6N_M") & "") + Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT6WH_M") & "") + Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT6H_M") & "")
                OT6B = Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT6N_B") & "") + Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT6WH_B") & "") + Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT6H_B") & "")
                OT6H = OT6H + Int(OT6M / 60)
                OT6M = OT6M Mod 60

                Try
                    ' Values bind by position, and the parameter calls below follow this column
                    ' list exactly. That is why OT6B (p42) comes long before OT6H and OT6M (p58,
                    ' p59). Adding or moving a column means changing both the list and the call
                    ' order.
                    cmdsqlStr = "Insert PRT_TimeSheet (WorkD,WorkH,WorkM,WorkB,WorkHoliday,WorkDec,HoliDayNoPay,HolidayPay,AbsentD,AbsentH,AbsentM,AbsentB,LeaveID,LeaveIH,LeaveIM,LeaveIB,LeaveDD,LeaveDH,LeaveDM,LeaveDB,LateH,LateM,LateB,EarlyH,EarlyM,EarlyB,OT1H,OT1M,OT1B,OT2H,OT2M,OT2B,OT3H,OT3M,OT3B,OT4H,OT4M,OT4B,OT5H,OT5M,OT5B,OT6B,ShiftN,ShiftOT,ShiftOVOT,FoodN,FoodOT,FoodOVOT,Special1,Special2,Special3,Special4,  PersonID,TSYear,TSMonth,TSPeriod,StatusType,OT6H,OT6M,OT1N_H,OT1N_M,OT1N_B,OT2N_H,OT2N_M,OT2N_B,OT3N_H,OT3N_M,OT3N_B,OT4N_H,OT4N_M,OT4N_B,OT5N_H,OT5N_M,OT5N_B,OT6N_H,OT6N_M,OT6N_B,OT1WH_H,OT1WH_M,OT1WH_B,OT2WH_H,OT2WH_M,OT2WH_B,OT3WH_H,OT3WH_M,OT3WH_B,OT4WH_H,OT4WH_M,OT4WH_B,OT5WH_H,OT5WH_M,OT5WH_B,OT6WH_H,OT6WH_M,OT6WH_B,OT1H_H,OT1H_M,OT1H_B,OT2H_H,OT2H_M,OT2H_B,OT3H_H,OT3H_M,OT3H_B,OT4H_H,OT4H_M,OT4H_B,OT5H_H,OT5H_M,OT5H_B,OT6H_H,OT6H_M,OT6H_B,SDate,TDate , OTTDK_03H , OTTDK_03M ,OTTDK_05H , OTTDK_05M , SDateOT , TDateOT ,L1,L2,L3,L4,L5,L6,L7,L8,L9,L10,L11,L12,L13,L14,L15,L16,L17,L18,L19,L20,Start_EndDate,SummerLeave , SumABS, Brilanix_MLI , Brilanix_MLD )  values(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,? ,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,? ,? , ? ,? , ? )"

                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    ' Counts, hours and minutes are bound with code "I", the B amounts with "DO",
                    ' text with "NV" and dates with "D".
                    cExecute.sqlParameter_Value("@p1", "I", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("WorkD") & ""))
                    cExecute.sqlParameter_Value("@p2", "I", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("WorkH") & ""))
                    cExecute.sqlParameter_Value("@p3", "I", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("WorkM") & ""))
                    cExecute.sqlParameter_Value("@p4", "DO", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("WorkB") & ""))
                    cExecute.sqlParameter_Value("@p5", "I", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("WorkHoliday") & ""))
                    cExecute.sqlParameter_Value("@p6", "I", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("WorkDec") & ""))
                    cExecute.sqlParameter_Value("@p7", "I", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("HoliDayNoPay") & ""))
                    cExecute.sqlParameter_Value("@p8", "I", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("HoliDayPay") & ""))
                    cExecute.sqlParameter_Value("@p9", "I", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("AbsentD") & ""))
                    cExecute.sqlParameter_Value("@p10", "I", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("AbsentH") & ""))
                    cExecute.sqlParameter_Value("@p11", "I", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("AbsentM") & ""))
                    cExecute.sqlParameter_Value("@p12", "DO", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("AbsentB") & ""))
                    cExecute.sqlParameter_Value("@p13", "I", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("LeaveID") & ""))
                    cExecute.sqlParameter_Value("@p14", "I", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("LeaveIH") & ""))
                    cExecute.sqlParameter_Value("@p15", "I", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("LeaveIM") & ""))
                    cExecute.sqlParameter_Value("@p16", "DO", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("LeaveIB") & ""))
                    cExecute.sqlParameter_Value("@p17", "I", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("LeaveDD") & ""))
                    cExecute.sqlParameter_Value("@p18", "I", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("LeaveDH") & ""))
                    cExecute.sqlParameter_Value("@p19", "I", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("LeaveDM") & ""))
                    cExecute.sqlParameter_Value("@p20", "DO", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("LeaveDB") & ""))
                    cExecute.sqlParameter_Value("@p21", "I", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("LateH") & ""))
                    cExecute.sqlParameter_Value("@p22", "I", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("LateM") & ""))
                    cExecute.sqlParameter_Value("@p23", "DO", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("LateB") & ""))
                    cExecute.sqlParameter_Value("@p24", "I", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("EarlyH") & ""))
                    cExecute.sqlParameter_Value("@p25", "I", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("EarlyM") & ""))
                    cExecute.sqlParameter_Value("@p26", "DO", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("EarlyB") & ""))

                    ' The tier totals computed above fill OT1H to OT5B, not the raw TAP_TimeSheet
                    ' columns; the raw per-category values follow from p60.
                    cExecute.sqlParameter_Value("@p27", "I", Val(OT1H & ""))
                    cExecute.sqlParameter_Value("@p28", "I", Val(OT1M & ""))
                    cExecute.sqlParameter_Value("@p29", "DO", Val(OT1B & ""))

                    cExecute.sqlParameter_Value("@p30", "I", Val(OT2H & ""))
                    cExecute.sqlParameter_Value("@p31", "I", Val(OT2M & ""))
                    cExecute.sqlParameter_Value("@p32", "DO", Val(OT2B & ""))

                    cExecute.sqlParameter_Value("@p33", "I", Val(OT3H & ""))
                    cExecute.sqlParameter_Value("@p34", "I", Val(OT3M & ""))
                    cExecute.sqlParameter_Value("@p35", "DO", Val(OT3B & ""))

                    cExecute.sqlParameter_Value("@p36", "I", Val(OT4H & ""))
                    cExecute.sqlParameter_Value("@p37", "I", Val(OT4M & ""))
                    cExecute.sqlParameter_Value("@p38", "DO", Val(OT4B & ""))

                    cExecute.sqlParameter_Value("@p39", "I", Val(OT5H & ""))
                    cExecute.sqlParameter_Value("@p40", "I", Val(OT5M & ""))
                    cExecute.sqlParameter_Value("@p41", "DO", Val(OT5B & ""))
                    ' OT6B is bound here to match its place in the column list.
                    cExecute.sqlParameter_Value("@p42", "DO", Val(OT6B & ""))

                    cExecute.sqlParameter_Value("@p43", "DO", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("ShiftN") & ""))
                    cExecute.sqlParameter_Value("@p44", "DO", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("ShiftOT") & ""))
                    cExecute.sqlParameter_Value("@p45", "DO", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("ShiftOVOT") & ""))
                    cExecute.sqlParameter_Value("@p46", "DO", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("FoodN") & ""))
                    cExecute.sqlParameter_Value("@p47", "DO", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("FoodOT") & ""))
                    cExecute.sqlParameter_Value("@p48", "DO", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("FoodOVOT") & ""))
                    cExecute.sqlParameter_Value("@p49", "DO", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("Special1") & ""))
                    cExecute.sqlParameter_Value("@p50", "DO", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("Special2") & ""))
                    cExecute.sqlParameter_Value("@p51", "DO", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("Special3") & ""))
                    cExecute.sqlParameter_Value("@p52", "DO", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("Special4") & ""))

                    ' The keys come from the fields, not the source row, so the copy is filed
                    ' under the period being processed.
                    cExecute.sqlParameter_Value("@p53", "NM", Trim(V_PersonID))
                    cExecute.sqlParameter_Value("@p54", "NV", V_Year)
                    cExecute.sqlParameter_Value("@p55", "NV", V_Month)
                    cExecute.sqlParameter_Value("@p56", "NV", V_Period)
                    cExecute.sqlParameter_Value("@p57", "NV", Trim(dsDataPerson.Tables("DataPerson").Rows(x).Item("StatusType") & ""))
                    cExecute.sqlParameter_Value("@p58", "I", Val(OT6H & ""))
                    cExecute.sqlParameter_Value("@p59", "I", Val(OT6M & ""))

                    '---OT Number
                    cExecute.sqlParameter_Value("@p60", "I", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT1N_H") & ""))
                    cExecute.sqlParameter_Value("@p61", "I", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT1N_M") & ""))
                    cExecute.sqlParameter_Value("@p62", "DO", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT1N_B") & ""))
                    cExecute.sqlParameter_Value("@p63", "I", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT2N_H") & ""))
                    cExecute.sqlParameter_Value("@p64", "I", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT2N_M") & ""))
                    cExecute.sqlParameter_Value("@p65", "DO", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT2N_B") & ""))
                    cExecute.sqlParameter_Value("@p66", "I", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT3N_H") & ""))
                    cExecute.sqlParameter_Value("@p67", "I", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT3N_M") & ""))
                    cExecute.sqlParameter_Value("@p68", "DO", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT3N_B") & ""))
                    cExecute.sqlParameter_Value("@p69", "I", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT4N_H") & ""))
                    cExecute.sqlParameter_Value("@p70", "I", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT4N_M") & ""))
                    cExecute.sqlParameter_Value("@p71", "DO", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT4N_B") & ""))
                    cExecute.sqlParameter_Value("@p72", "I", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT5N_H") & ""))
                    cExecute.sqlParameter_Value("@p73", "I", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT5N_M") & ""))
                    cExecute.sqlParameter_Value("@p74", "DO", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT5N_B") & ""))
                    cExecute.sqlParameter_Value("@p75", "I", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT6N_H") & ""))
                    cExecute.sqlParameter_Value("@p76", "I", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT6N_M") & ""))
                    cExecute.sqlParameter_Value("@p77", "DO", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT6N_B") & ""))

                    cExecute.sqlParameter_Value("@p78", "I", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT1WH_H") & ""))
                    cExecute.sqlParameter_Value("@p79", "I", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT1WH_M") & ""))
                    cExecute.sqlParameter_Value("@p80", "DO", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT1WH_B") & ""))
                    cExecute.sqlParameter_Value("@p81", "I", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT2WH_H") & ""))
                    cExecute.sqlParameter_Value("@p82", "I", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT2WH_M") & ""))
                    cExecute.sqlParameter_Value("@p83", "DO", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT2WH_B") & ""))
                    cExecute.sqlParameter_Value("@p84", "I", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT3WH_H") & ""))
                    cExecute.sqlParameter_Value("@p85", "I", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT3WH_M") & ""))
                    cExecute.sqlParameter_Value("@p86", "DO", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT3WH_B") & ""))
                    cExecute.sqlParameter_Value("@p87", "I", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT4WH_H") & ""))
                    cExecute.sqlParameter_Value("@p88", "I", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT4WH_M") & ""))
                    cExecute.sqlParameter_Value("@p89", "DO", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT4WH_B") & ""))
                    cExecute.sqlParameter_Value("@p90", "I", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT5WH_H") & ""))
                    cExecute.sqlParameter_Value("@p91", "I", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT5WH_M") & ""))
                    cExecute.sqlParameter_Value("@p92", "DO", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT5WH_B") & ""))
                    cExecute.sqlParameter_Value("@p93", "I", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT6WH_H") & ""))
                    cExecute.sqlParameter_Value("@p94", "I", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT6WH_M") & ""))
                    cExecute.sqlParameter_Value("@p95", "DO", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT6WH_B") & ""))
                    cExecute.sqlParameter_Value("@p96", "I", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT1H_H") & ""))
                    cExecute.sqlParameter_Value("@p97", "I", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT1H_M") & ""))
                    cExecute.sqlParameter_Value("@p98", "DO", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT1H_B") & ""))
                    cExecute.sqlParameter_Value("@p99", "I", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT2H_H") & ""))
                    cExecute.sqlParameter_Value("@p100", "I", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT2H_M") & ""))
                    cExecute.sqlParameter_Value("@p101", "DO", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT2H_B") & ""))
                    cExecute.sqlParameter_Value("@p102", "I", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT3H_H") & ""))
                    cExecute.sqlParameter_Value("@p103", "I", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT3H_M") & ""))
                    cExecute.sqlParameter_Value("@p104", "DO", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT3H_B") & ""))
                    cExecute.sqlParameter_Value("@p105", "I", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT4H_H") & ""))
                    cExecute.sqlParameter_Value("@p106", "I", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT4H_M") & ""))
                    cExecute.sqlParameter_Value("@p107", "DO", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT4H_B") & ""))
                    cExecute.sqlParameter_Value("@p108", "I", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT5H_H") & ""))
                    cExecute.sqlParameter_Value("@p109", "I", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT5H_M") & ""))
                    cExecute.sqlParameter_Value("@p110", "DO", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT5H_B") & ""))
                    cExecute.sqlParameter_Value("@p111", "I", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT6H_H") & ""))
                    cExecute.sqlParameter_Value("@p112", "I", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT6H_M") & ""))
                    cExecute.sqlParameter_Value("@p113", "DO", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OT6H_B") & ""))
                    ' Dates go through unchanged, without Val, so a DBNull reaches the parameter
                    ' as it is.
                    cExecute.sqlParameter_Value("@p114", "D", dsDataPerson.Tables("DataPerson").Rows(x).Item("SDate"))
                    cExecute.sqlParameter_Value("@p115", "D", dsDataPerson.Tables("DataPerson").Rows(x).Item("TDate"))

                    cExecute.sqlParameter_Value("@p116", "I", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OTTDK_03H") & ""))
                    cExecute.sqlParameter_Value("@p117", "I", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OTTDK_03M") & ""))
                    cExecute.sqlParameter_Value("@p118", "I", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OTTDK_05H") & ""))
                    cExecute.sqlParameter_Value("@p119", "I", Val(dsDataPerson.Tables("DataPerson").Rows(x).Item("OTTDK_05M") & ""))

                    ' SDateOT falls back to SDate when SDateEOT is null, and TDateOT falls back to
                    ' TDate when EDateEOT is null.
                    If IsDBNull(dsDataPerson.Tables("DataPerson").Rows(x).Item("SDateEOT")) = True Then
                        cExecute.sqlParameter_Value("@p120", "D", dsDataPerson.Tables("DataPerson").Rows(x).Item("SDate"))
                    Else
                        cExecute.sqlParameter_Value("@p120", "D", dsDataPerson.Tables("DataPerson").Rows(x).Item("SDateEOT"))
                    End If

                    If IsDBNull(dsDataPerson.Tables("DataPerson").Rows(x).Item("EDateEOT")) = True Then
                        cExecute.sqlParameter_Value("@p121", "D", dsDataPerson.Tables("DataPerson").Rows(x).Item("TDate"))
                    Else
                        cExecute.sqlParameter_Value("@p121", "D", dsDataPerson.Tables("DataPerson").Rows(x).Item("EDateEOT"))
                    End If


                    ' L1 to L20 and the three text columns after them are passed without
                    ' conversion.
                    cExecute.sqlParameter_Value("@p122", "NV", dsDataPerson.Tables("DataPerson").Rows(x).Item("L1"))
                    cExecute.sqlParameter_Value("@p123", "NV", dsDataPerson.Tables("DataPerson").Rows(x).Item("L2"))
                    cExecute.sqlParameter_Value("@p124", "NV", dsDataPerson.Tables("DataPerson").Rows(x).Item("L3"))
                    cExecute.sqlParameter_Value("@p125", "NV", dsDataPerson.Tables("DataPerson").Rows(x).Item("L4"))
                    cExecute.sqlParameter_Value("@p126", "NV", dsDataPerson.Tables("DataPerson").Rows(x).Item("L5"))
                    cExecute.sqlParameter_Value("@p127", "NV", dsDataPerson.Tables("DataPerson").Rows(x).Item("L6"))
                    cExecute.sqlParameter_Value("@p128", "NV", dsDataPerson.Tables("DataPerson").Rows(x).Item("L7"))
                    cExecute.sqlParameter_Value("@p129", "NV", dsDataPerson.Tables("DataPerson").Rows(x).Item("L8"))
                    cExecute.sqlParameter_Value("@p130", "NV", dsDataPerson.Tables("DataPerson").Rows(x).Item("L9"))
                    cExecute.sqlParameter_Value("@p131", "NV", dsDataPerson.Tables("DataPerson").Rows(x).Item("L10"))
                    cExecute.sqlParameter_Value("@p132", "NV", dsDataPerson.Tables("DataPerson").Rows(x).Item("L11"))
                    cExecute.sqlParameter_Value("@p133", "NV", dsDataPerson.Tables("DataPerson").Rows(x).Item("L12"))
                    cExecute.sqlParameter_Value("@p134", "NV", dsDataPerson.Tables("DataPerson").Rows(x).Item("L13"))
                    cExecute.sqlParameter_Value("@p135", "NV", dsDataPerson.Tables("DataPerson").Rows(x).Item("L14"))
                    cExecute.sqlParameter_Value("@p136", "NV", dsDataPerson.Tables("DataPerson").Rows(x).Item("L15"))
                    cExecute.sqlParameter_Value("@p137", "NV", dsDataPerson.Tables("DataPerson").Rows(x).Item("L16"))
                    cExecute.sqlParameter_Value("@p138", "NV", dsDataPerson.Tables("DataPerson").Rows(x).Item("L17"))
                    cExecute.sqlParameter_Value("@p139", "NV", dsDataPerson.Tables("DataPerson").Rows(x).Item("L18"))
                    cExecute.sqlParameter_Value("@p140", "NV", dsDataPerson.Tables("DataPerson").Rows(x).Item("L19"))
                    cExecute.sqlParameter_Value("@p141", "NV", dsDataPerson.Tables("DataPerson").Rows(x).Item("L20"))

                    cExecute.sqlParameter_Value("@p142", "NV", dsDataPerson.Tables("DataPerson").Rows(x).Item("Start_EndDate"))
                    cExecute.sqlParameter_Value("@p143", "NV", dsDataPerson.Tables("DataPerson").Rows(x).Item("SummerLeave"))
                    cExecute.sqlParameter_Value("@p144", "NV", dsDataPerson.Tables("DataPerson").Rows(x).Item("SumABS"))
                    ' Reading a column the source row lacks throws, so a missing Brilanix_MLI is
                    ' stored as "0-00:00". Brilanix_MLD below is handled the same way.
                    Try
                        cExecute.sqlParameter_Value("@p145", "NV", dsDataPerson.Tables("DataPerson").Rows(x).Item("Brilanix_MLI"))
                    Catch ex As Exception
                        cExecute.sqlParameter_Value("@p145", "NV", "0-00:00")
                    End Try

                    Try
                        cExecute.sqlParameter_Value("@p146", "NV", dsDataPerson.Tables("DataPerson").Rows(x).Item("Brilanix_MLD"))
                    Catch ex As Exception
                        cExecute.sqlParameter_Value("@p146", "NV", "0-00:00")
                    End Try

                    ' Each row commits on its own, so earlier rows stay inserted if a later one
                    ' fails.
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                End Try
            Next
        End If
    End Sub
    '-- คำนวณ เงินได้สุทธิ----
    Sub CalNet()
        If TotalNet < 0 Then TotalNet = TotalNet - dr("Amount") = 0
        ' Adds the A0 row holding TotalNet: the sum of all income rows minus all deduction rows
        ' built before this call. It must therefore be the last calculation. Example: A1 15000, A2
        ' 468.75 and E3 12.5 give 15456.25.
        dr = ds_Table.Tables("PRT_Payment").NewRow
        dr("IncomeAuto") = "A0"
        dr("Amount") = Format(TotalNet, CkDigi)
        dr("ChkTax") = 0
        dr("ChkSSF") = 0
        dr("ChkPF") = 0
        ds_Table.Tables("PRT_Payment").Rows.Add(dr)
    End Sub
    ''' <summary>
    ''' Builds the A1 base pay row and sets V_Salary for the routines after it. For type "M" the
    ''' whole salary is paid when WorkD is not zero, and nothing otherwise. For any other type, pay
    ''' is Salary per day for WorkD plus HoliDayPay, plus WorkH and WorkM at Salary / HourMProcess
    ''' per hour, plus the WorkB amount. Example: Salary 400, HourMProcess 8, WorkD 20, HoliDayPay
    ''' 2, WorkH 4, WorkM 30 and WorkB 0 give 8800 + 200 + 25 = 9025.
    ''' </summary>
    Sub CalSalary()
        Dim V_Salary1 As Double = 0
        V_Salary = Val(drEmp("Salary") & "")
        V_TotalPeriod = drEmp("TotalPeriod")
        V_MaxPeriod = drEmp("MaxPeriod")
        Dim tmpAmount As String
        ' Any value other than "M" takes the per-day branch.
        If drEmp("TypeProcessSalary") = "M" Then
            If Val(drDay("WorkD") & "") = 0 Then
                V_Salary1 = 0
            Else
                V_Salary1 = V_Salary
            End If
        Else
            V_Salary1 = V_Salary * (Val(drDay("WorkD") & "") + Val(drDay("HoliDayPay")))
            V_Salary1 = V_Salary1 + ((V_Salary / drEmp("HourMProcess")) * (drDay("WorkH") & ""))
            V_Salary1 = V_Salary1 + (((V_Salary / drEmp("HourMProcess")) / 60) * (drDay("WorkM") & ""))
            V_Salary1 = V_Salary1 + Val(drDay("WorkB") & "")  ''DoubleB
        End If

        dr = ds_Table.Tables("PRT_Payment").NewRow
        dr("IncomeAuto") = "A1"
        ' A PRT_Payment_Temp amount for A1 replaces the computed pay. Every routine applies the
        ' same override to its own code.
        tmpAmount = SavePaymentTmp(dr("IncomeAuto"))
        If tmpAmount <> "Null" Then
            V_Salary1 = Val(tmpAmount)
        End If
        dr("Amount") = Format(V_Salary1, CkDigi)
        TotalNet = TotalNet + dr("Amount")
        dr("ChkTax") = 0
        dr("ChkSSF") = 0
        dr("ChkPF") = 0
        ds_Table.Tables("PRT_Payment").Rows.Add(dr)
    End Sub
    ''' <summary>
    ''' Builds rows A2 to A7 for OT tiers 1 to 6. The hourly rate is Salary / MonthProcess /
    ''' HourMProcess for type "M" and Salary / HourMProcess otherwise. Tiers 1 to 5 pay hours and
    ''' minutes at that rate times LoginTime.OT1 to OT5, plus the stored B amount; tier 6 is only
    ''' its B amount. Example: Salary 30000, MonthProcess 30 and HourMProcess 8 give 125 per hour,
    ''' so OT1 1.5, OT1H 2, OT1M 30 and OT1B 0 give 375 + 93.75 = 468.75.
    ''' </summary>
    Sub CalOT()
        '---------Math Array--------
        Dim MathOT(6), V_PERHou As Double
        Dim Amt As String
        If drEmp("TypeProcessSalary") = "M" Then
            V_PERHou = ((V_Salary / (drEmp("MonthProcess"))) / drEmp("HourMProcess"))
        Else
            V_PERHou = V_Salary / drEmp("HourMProcess")
        End If
        'OT1
        MathOT(1) = 0
        MathOT(1) = (Val(LoginTime.OT1) * drDay("OT1H")) * V_PERHou
        MathOT(1) = MathOT(1) + ((Val(LoginTime.OT1) * drDay("OT1M")) * (V_PERHou / 60))
        ' The B column is already an amount, so it is added without the multiplier.
        MathOT(1) = MathOT(1) + (drDay("OT1B"))

        'OT2
        MathOT(2) = 0
        MathOT(2) = (Val(LoginTime.OT2) * drDay("OT2H")) * V_PERHou
        MathOT(2) = MathOT(2) + ((Val(LoginTime.OT2) * drDay("OT2M")) * (V_PERHou / 60))
        MathOT(2) = MathOT(2) + (drDay("OT2B"))

        'OT3
        MathOT(3) = 0
        MathOT(3) = (Val(LoginTime.OT3) * drDay("OT3H")) * V_PERHou
        MathOT(3) = MathOT(3) + ((Val(LoginTime.OT3) * drDay("OT3M")) * (V_PERHou / 60))
        MathOT(3) = MathOT(3) + (drDay("OT3B"))
        'OT4
        MathOT(4) = 0
        MathOT(4) = (Val(LoginTime.OT4) * drDay("OT4H")) * V_PERHou
        MathOT(4) = MathOT(4) + ((Val(LoginTime.OT4) * drDay("OT4M")) * (V_PERHou / 60))
        MathOT(4) = MathOT(4) + (drDay("OT4B"))
        'OT5
        MathOT(5) = 0
        MathOT(5) = (Val(LoginTime.OT5) * drDay("OT5H")) * V_PERHou
        MathOT(5) = MathOT(5) + ((Val(LoginTime.OT5) * drDay("OT5M")) * (V_PERHou / 60))
        MathOT(5) = MathOT(5) + (drDay("OT5B"))
        MathOT(6) = 0
        MathOT(6) = drDay("OT6B")
        ' i runs from 2 to 7, so the code "A" & i is A2 to A7 while MathOT(i - 1) is tiers 1 to 6.
        ' A temp override replaces the tier value before it is formatted and added to TotalNet.
        For i As Integer = 2 To 7
            dr = ds_Table.Tables("PRT_Payment").NewRow
            dr("IncomeAuto") = "A" & i
            Amt = SavePaymentTmp(dr("IncomeAuto"))
            If Amt <> "Null" Then
                MathOT(i - 1) = Val(Amt)
            End If
            dr("Amount") = Format(Val(MathOT(i - 1) & ""), CkDigi)
            TotalNet = TotalNet + dr("Amount")
            dr("ChkTax") = 0
            dr("ChkSSF") = 0
            dr("ChkPF") = 0
            ds_Table.Tables("PRT_Payment").Rows.Add(dr)
        Next
    End Sub

    ''' <summary>
    ''' Builds rows A8 to A17 from amounts already on the time sheet: ShiftN, ShiftOT, ShiftOVOT,
    ''' FoodN, FoodOT, FoodOVOT and Special1 to Special4, in that order. No rate is applied. Each
    ''' value passes through Val, can be replaced by a PRT_Payment_Temp amount, is rounded with
    ''' CkDigi and is added to TotalNet. The ten blocks differ only in source column and code.
    ''' </summary>
    Sub Cal_Shift()
        Dim V_Shift As Double = 0

        '-- คำนวณ ค่ากะ----
        V_Shift = Val(drDay("ShiftN") & "")
        dr = ds_Table.Tables("PRT_Payment").NewRow
        dr("IncomeAuto") = "A8"
        Dim tmpAmount As String = SavePaymentTmp(dr("IncomeAuto"))
        If tmpAmount <> "Null" Then
            V_Shift = Val(tmpAmount)
        End If
        dr("Amount") = Format(V_Shift, CkDigi)
        TotalNet = TotalNet + dr("Amount")
        dr("ChkTax") = 0
        dr("ChkSSF") = 0
        dr("ChkPF") = 0
        ds_Table.Tables("PRT_Payment").Rows.Add(dr)
        '-- คำนวณ ค่ากะOT----

        V_Shift = 0
        V_Shift = Val(drDay("ShiftOT") & "")
        dr = ds_Table.Tables("PRT_Payment").NewRow
        dr("IncomeAuto") = "A9"
        tmpAmount = 0
        tmpAmount = SavePaymentTmp(dr("IncomeAuto"))
        If tmpAmount <> "Null" Then
            V_Shift = Val(tmpAmount)
        End If
        dr("Amount") = Format(V_Shift, CkDigi)
        TotalNet = TotalNet + dr("Amount")
        dr("ChkTax") = 0
        dr("ChkSSF") = 0
        dr("ChkPF") = 0
        ds_Table.Tables("PRT_Payment").Rows.Add(dr)

        '-- คำนวณ ค่ากะOVOT----
        V_Shift = 0
        V_Shift = Val(drDay("ShiftOVOT") & "")
        dr = ds_Table.Tables("PRT_Payment").NewRow
        dr("IncomeAuto") = "A10"
        tmpAmount = 0
        tmpAmount = SavePaymentTmp(dr("IncomeAuto"))
        If tmpAmount <> "Null" Then
            V_Shift = Val(tmpAmount)
        End If
        dr("Amount") = Format(V_Shift, CkDigi)
        TotalNet = TotalNet + dr("Amount")
        dr("ChkTax") = 0
        dr("ChkSSF") = 0
        dr("ChkPF") = 0
        ds_Table.Tables("PRT_Payment").Rows.Add(dr)

        '-- คำนวณ ค่าอาหาร----
        V_Shift = 0
        V_Shift = Val(drDay("FoodN") & "")
        dr = ds_Table.Tables("PRT_Payment").NewRow
        dr("IncomeAuto") = "A11"
        tmpAmount = 0
        tmpAmount = SavePaymentTmp(dr("IncomeAuto"))
        If tmpAmount <> "Null" Then
            V_Shift = Val(tmpAmount)
        End If
        dr("Amount") = Format(V_Shift, CkDigi)
        TotalNet = TotalNet + dr("Amount")
        dr("ChkTax") = 0
        dr("ChkSSF") = 0
        dr("ChkPF") = 0
        ds_Table.Tables("PRT_Payment").Rows.Add(dr)

        '-- คำนวณ ค่าอาหารOT----
        V_Shift = 0
        V_Shift = Val(drDay("FoodOT") & "")
        dr = ds_Table.Tables("PRT_Payment").NewRow
        dr("IncomeAuto") = "A12"
        tmpAmount = 0
        tmpAmount = SavePaymentTmp(dr("IncomeAuto"))
        If tmpAmount <> "Null" Then
            V_Shift = Val(tmpAmount)
        End If
        dr("Amount") = Format(V_Shift, CkDigi)
        TotalNet = TotalNet + dr("Amount")
        dr("ChkTax") = 0
        dr("ChkSSF") = 0
        dr("ChkPF") = 0
        ds_Table.Tables("PRT_Payment").Rows.Add(dr)

        '-- คำนวณ ค่าอาหาร OVOT----
        V_Shift = 0
        V_Shift = Val(drDay("FoodOVOT") & "")
        dr = ds_Table.Tables("PRT_Payment").NewRow
        dr("IncomeAuto") = "A13"
        tmpAmount = 0
        tmpAmount = SavePaymentTmp(dr("IncomeAuto"))
        If tmpAmount <> "Null" Then
            V_Shift = Val(tmpAmount)
        End If
        dr("Amount") = Format(V_Shift, CkDigi)
        TotalNet = TotalNet + dr("Amount")
        dr("ChkTax") = 0
        dr("ChkSSF") = 0
        dr("ChkPF") = 0
        ds_Table.Tables("PRT_Payment").Rows.Add(dr)

        V_Shift = 0
        V_Shift = Val(drDay("Special1") & "")
        dr = ds_Table.Tables("PRT_Payment").NewRow
        dr("IncomeAuto") = "A14"
        tmpAmount = 0
        tmpAmount = SavePaymentTmp(dr("IncomeAuto"))
        If tmpAmount <> "Null" Then
            V_Shift = Val(tmpAmount)
        End If
        dr("Amount") = Format(V_Shift, CkDigi)
        TotalNet = TotalNet + dr("Amount")
        dr("ChkTax") = 0
        dr("ChkSSF") = 0
        dr("ChkPF") = 0
        ds_Table.Tables("PRT_Payment").Rows.Add(dr)

        V_Shift = 0
        V_Shift = Val(drDay("Special2") & "")
        dr = ds_Table.Tables("PRT_Payment").NewRow
        dr("IncomeAuto") = "A15"
        tmpAmount = 0
        tmpAmount = SavePaymentTmp(dr("IncomeAuto"))
        If tmpAmount <> "Null" Then
            V_Shift = Val(tmpAmount)
        End If
        dr("Amount") = Format(V_Shift, CkDigi)
        TotalNet = TotalNet + dr("Amount")
        dr("ChkTax") = 0
        dr("ChkSSF") = 0
        dr("ChkPF") = 0
        ds_Table.Tables("PRT_Payment").Rows.Add(dr)

        V_Shift = 0
        V_Shift = Val(drDay("Special3") & "")
        dr = ds_Table.Tables("PRT_Payment").NewRow
        dr("IncomeAuto") = "A16"
        tmpAmount = 0
        tmpAmount = SavePaymentTmp(dr("IncomeAuto"))
        If tmpAmount <> "Null" Then
            V_Shift = Val(tmpAmount)
        End If
        dr("Amount") = Format(V_Shift, CkDigi)
        TotalNet = TotalNet + dr("Amount")
        dr("ChkTax") = 0
        dr("ChkSSF") = 0
        dr("ChkPF") = 0
        ds_Table.Tables("PRT_Payment").Rows.Add(dr)

        V_Shift = 0
        V_Shift = Val(drDay("Special4") & "")
        dr = ds_Table.Tables("PRT_Payment").NewRow
        dr("IncomeAuto") = "A17"
        tmpAmount = 0
        tmpAmount = SavePaymentTmp(dr("IncomeAuto"))
        If tmpAmount <> "Null" Then
            V_Shift = Val(tmpAmount)
        End If
        dr("Amount") = Format(V_Shift, CkDigi)
        TotalNet = TotalNet + dr("Amount")
        dr("ChkTax") = 0
        dr("ChkSSF") = 0
        dr("ChkPF") = 0
        ds_Table.Tables("PRT_Payment").Rows.Add(dr)
    End Sub
    ''' <summary>
    ''' Builds deduction row E1. Both salary types start from 0, so the row carries an amount only
    ''' when PRT_Payment_Temp has one for E1; that amount is then subtracted from TotalNet.
    ''' </summary>
    Sub CalAbsent()
        Dim V_Salary1 As Double
        Dim tmpAmount As String
        If drEmp("TypeProcessSalary") = "M" Then
            V_Salary1 = 0
        Else
            V_Salary1 = 0
        End If
        dr = ds_Table.Tables("PRT_Payment").NewRow
        dr("IncomeAuto") = "E1"
        tmpAmount = SavePaymentTmp(dr("IncomeAuto"))
        If tmpAmount <> "Null" Then
            V_Salary1 = Val(tmpAmount)
        End If
        dr("Amount") = Format(V_Salary1, CkDigi)
        TotalNet = TotalNet - dr("Amount")
        dr("ChkTax") = 0
        dr("ChkSSF") = 0
        dr("ChkPF") = 0
        ds_Table.Tables("PRT_Payment").Rows.Add(dr)
    End Sub
    ''' <summary>
    ''' Builds deduction row E2 for leave. For type "M" the day rate is Salary / MonthProcess,
    ''' charged per LeaveDD day, per LeaveDH hour at day rate / HourMProcess and per LeaveDM minute
    ''' at a sixtieth of that, plus LeaveDB; other types start from 0. Example: Salary 30000,
    ''' MonthProcess 30, HourMProcess 8, LeaveDD 1, LeaveDH 2 and LeaveDM 30 give 1000 + 250 + 62.5
    ''' = 1312.5.
    ''' </summary>
    Sub CalLeave()
        Dim V_Salary1 As Double
        Dim tmpAmount As String
        If drEmp("TypeProcessSalary") = "M" Then
            V_Salary1 = ((V_Salary / (drEmp("MonthProcess"))) * Val(drDay("LeaveDD") & ""))
            V_Salary1 = V_Salary1 + (((V_Salary / (drEmp("MonthProcess"))) / drEmp("HourMProcess")) * (drDay("LeaveDH") & ""))
            V_Salary1 = V_Salary1 + ((((V_Salary / (drEmp("MonthProcess"))) / drEmp("HourMProcess")) / 60) * (drDay("LeaveDM") & ""))
            V_Salary1 = V_Salary1 + Val(drDay("LeaveDB") & "")
        Else
            V_Salary1 = 0
        End If

        dr = ds_Table.Tables("PRT_Payment").NewRow
        dr("IncomeAuto") = "E2"
        tmpAmount = SavePaymentTmp(dr("IncomeAuto"))
        If tmpAmount <> "Null" Then
            V_Salary1 = Val(tmpAmount)
        End If
        dr("Amount") = Format(V_Salary1, CkDigi)
        TotalNet = TotalNet - dr("Amount")
        dr("ChkTax") = 0
        dr("ChkSSF") = 0
        dr("ChkPF") = 0
        ds_Table.Tables("PRT_Payment").Rows.Add(dr)
    End Sub
    ''' <summary>
    ''' Builds deduction rows E3 from LateH, LateM and LateB, and E4 from EarlyH, EarlyM and EarlyB.
    ''' Both use the same formula: hours at the hourly rate, minutes at a sixtieth of it, plus the B
    ''' amount. The hourly rate is Salary / MonthProcess / HourMProcess for type "M" and Salary /
    ''' HourMProcess otherwise. Example: a daily Salary of 400 with HourMProcess 8 gives 50 per
    ''' hour, so LateH 0, LateM 15 and LateB 0 deduct 12.5.
    ''' </summary>
    Sub CalLate_Beforce()
        Dim V_Salary1 As Double = 0
        Dim tmpAmount As String
        If drEmp("TypeProcessSalary") = "M" Then
            V_Salary1 = ((V_Salary / (drEmp("MonthProcess"))) / drEmp("HourMProcess")) * (drDay("LateH") & "")
            V_Salary1 = V_Salary1 + ((((V_Salary / (drEmp("MonthProcess"))) / drEmp("HourMProcess")) / 60) * (drDay("LateM") & ""))
            V_Salary1 = V_Salary1 + Val(drDay("LateB") & "")
        Else
            V_Salary1 = (V_Salary / drEmp("HourMProcess")) * (drDay("LateH") & "")
            V_Salary1 = V_Salary1 + ((V_Salary / drEmp("HourMProcess")) / 60) * (drDay("LateM") & "")
            V_Salary1 = V_Salary1 + Val(drDay("LateB") & "")
        End If

        dr = ds_Table.Tables("PRT_Payment").NewRow
        dr("IncomeAuto") = "E3"
        tmpAmount = SavePaymentTmp(dr("IncomeAuto"))
        If tmpAmount <> "Null" Then
            V_Salary1 = Val(tmpAmount)
        End If
        dr("Amount") = Format(V_Salary1, CkDigi)
        TotalNet = TotalNet - dr("Amount")
        dr("ChkTax") = 0
        dr("ChkSSF") = 0
        dr("ChkPF") = 0
        ds_Table.Tables("PRT_Payment").Rows.Add(dr)
        V_Salary1 = 0

        ' The same rate rule as for E3, applied to the early-leave columns.
        If drEmp("TypeProcessSalary") = "M" Then
            V_Salary1 = ((V_Salary / (drEmp("MonthProcess"))) / drEmp("HourMProcess")) * (drDay("EarlyH") & "")
            V_Salary1 = V_Salary1 + ((((V_Salary / (drEmp("MonthProcess"))) / drEmp("HourMProcess")) / 60) * (drDay("EarlyM") & ""))
            V_Salary1 = V_Salary1 + Val(drDay("EarlyB") & "")
        Else
            V_Salary1 = (V_Salary / drEmp("HourMProcess")) * (drDay("EarlyH") & "")
            V_Salary1 = V_Salary1 + ((V_Salary / drEmp("HourMProcess")) / 60) * (drDay("EarlyM") & "")
            V_Salary1 = V_Salary1 + Val(drDay("EarlyB") & "")
        End If

        dr = ds_Table.Tables("PRT_Payment").NewRow
        dr("IncomeAuto") = "E4"
        tmpAmount = 0
        tmpAmount = SavePaymentTmp(dr("IncomeAuto"))
        If tmpAmount <> "Null" Then
            V_Salary1 = Val(tmpAmount)
        End If
        dr("Amount") = Format(V_Salary1, CkDigi)
        TotalNet = TotalNet - dr("Amount")
        dr("ChkTax") = 0
        dr("ChkSSF") = 0
        dr("ChkPF") = 0
        ds_Table.Tables("PRT_Payment").Rows.Add(dr)
    End Sub
    ''' <summary>
    ''' Inserts every row of the in-memory PRT_Payment table with the period keys, V_Salary and the
    ''' cached organisation fields; only code, amount and flags differ per row. One connExecute
    ''' serves all rows, with BeginTransaction and Commit around each insert, so each row commits
    ''' separately. There is no Catch, so an error reaches the caller after the earlier rows were
    ''' committed.
    ''' </summary>
    Function SavePayment()
        cExecute = New connExecute("")
        ' The loop variable is the shared field dr, so after the loop dr holds the last row saved.
        For Each dr In ds_Table.Tables("PRT_Payment").Rows
            cExecute.BeginTransaction()
            cmdsqlStr = "Insert Into PRT_Payment(PersonID,PayPeriod,PayMonth,PayYear,IncomeAuto,Amount,Salary,ChkTax,ChkSSF,ChkPF,Cmb1NameT , Cmb2NameT , Cmb3NameT , Cmb4NameT , Cmb5NameT ,  Cmb6NameT , PositionNameT,Cmb1Code ,Cmb2Code ,Cmb3Code ,Cmb4Code , Cmb5Code ,Cmb6Code ,PositionCode,NoTawi50, Chk20 )"
            cmdsqlStr = cmdsqlStr & "Values (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,? ) "

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.sqlParameter_Value("@p1", "NM", Trim(V_PersonID))
            cExecute.sqlParameter_Value("@p2", "NV", Trim(V_Period))
            cExecute.sqlParameter_Value("@p3", "NV", Trim(V_Month))
            cExecute.sqlParameter_Value("@p4", "NV", Trim(V_Year))
            cExecute.sqlParameter_Value("@p5", "NV", dr("IncomeAuto"))
            ' Amount was already rounded with CkDigi when it was built; this Format to two
            ' decimals sets the stored precision.
            cExecute.sqlParameter_Value("@p6", "DO", Format(dr("Amount"), "0.00"))
            ' The base rate from CalSalary, the same on every row of the run.
            cExecute.sqlParameter_Value("@p7", "DO", V_Salary)
            cExecute.sqlParameter_Value("@p8", "B", dr("ChkTax"))
            cExecute.sqlParameter_Value("@p9", "B", dr("ChkSSF"))
            cExecute.sqlParameter_Value("@p10", "B", dr("ChkPF"))
            cExecute.sqlParameter_Value("@p11", "NV", TmpCmb1 & "")
            cExecute.sqlParameter_Value("@p12", "NV", TmpCmb2 & "")
            cExecute.sqlParameter_Value("@p13", "NV", TmpCmb3 & "")
            cExecute.sqlParameter_Value("@p14", "NV", TmpCmb4 & "")
            cExecute.sqlParameter_Value("@p15", "NV", TmpCmb5 & "")
            cExecute.sqlParameter_Value("@p16", "NV", TmpCmb6 & "")
            cExecute.sqlParameter_Value("@p17", "NV", TmpPos & "")
            cExecute.sqlParameter_Value("@p18", "NV", TmpCmb1Code & "")
            cExecute.sqlParameter_Value("@p19", "NV", TmpCmb2Code & "")
            cExecute.sqlParameter_Value("@p20", "NV", TmpCmb3Code & "")
            cExecute.sqlParameter_Value("@p21", "NV", TmpCmb4Code & "")
            cExecute.sqlParameter_Value("@p22", "NV", TmpCmb5Code & "")
            cExecute.sqlParameter_Value("@p23", "NV", TmpCmb6Code & "")
            cExecute.sqlParameter_Value("@p24", "NV", TmpPosCode & "")
            cExecute.sqlParameter_Value("@p25", "B", dr("NoTawi50"))
            cExecute.sqlParameter_Value("@p26", "B", dr("Chk20"))

            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Next
    End Function

    ''' <summary>
    ''' Looks up a manual amount for one code in PRT_Payment_Temp for this person and period. It
    ''' returns the text "Null" when there is no row or the first row's Amount is empty or DBNull;
    ''' otherwise it returns the Val result as text. Every calculation routine tests against "Null"
    ''' and then applies Val. Example: Amount 1500.50 returns "1500.5", and Amount 0 returns "0",
    ''' which still overrides.
    ''' </summary>
    Function SavePaymentTmp(ByVal IncomeAuto As String) As String
        Try
            ' Rows.Clear empties the table between lookups. On the first lookup the table does not
            ' exist yet, and the exception is ignored.
            ds_Table.Tables("PRT_Payment_Temp").Rows.Clear()
        Catch ex As Exception
        End Try

        ' Year, month and period are quoted as given here, without Trim.
        sqlStr = "Select  * from PRT_Payment_Temp Where PersonID=" & V_PersonID & " and PayPeriod='" & SqlText(V_Period) & "' and PayMonth ='" & SqlText(V_Month) & "'  and PayYear='" & SqlText(V_Year) & "'   and IncomeAuto='" & SqlText(IncomeAuto) & "'  "
        da_Table.GetDataset(ds_Table, sqlStr, "PRT_Payment_Temp", False)

        ' Only the first temp row for the code is read.
        If ds_Table.Tables("PRT_Payment_Temp").Rows.Count > 0 Then
            If ds_Table.Tables("PRT_Payment_Temp").Rows(0).Item("Amount") & "" <> "" Then
                SavePaymentTmp = Val(ds_Table.Tables("PRT_Payment_Temp").Rows(0).Item("Amount") & "")
            Else
                SavePaymentTmp = "Null"
            End If
        Else
            SavePaymentTmp = "Null"
        End If
    End Function

    ''' <summary>
    ''' Doubles each single quote so a value stays inside its quoted SQL literal; for example ab'c
    ''' becomes ab''c. The &amp; "" turns Nothing into empty text.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Return Replace(value & "", "'", "''")
    End Function

End Class
