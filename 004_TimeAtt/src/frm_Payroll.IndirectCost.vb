' Spreads each employee's monthly payroll amounts across the product groups they are linked to,
' and writes the results as new rows of tmp_CostJob. Cal_IDDirect first reads the group list, the
' employees to process, and the direct hours already booked per group for the year and month
' chosen on the form. For each employee, it turns that employee's group hours into fractional
' shares. It multiplies those shares by the employee's A1 payment and by the sum of the A2 to A7
' payments, less what the employee's existing Direct rows already hold. Each group gets one or two
' inserted rows, depending on its account codes, and DirectPct fills the percentage columns.
Partial Public Class frm_Payroll
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the year and month from MccYear and mccMonth. It shares ds_Table, da_Table,
    ''' ds_DataLoad and da_DataLoad with the rest of the form, so every named table it clears and
    ''' refills is overwritten on each call. The year and month reach the SQL through Val, so a
    ''' non-numeric entry becomes 0 rather than raising an error.
    ''' </summary>
    Public Sub Cal_IDDirect()
        XtraProgressBar1.BarValue = 0
        xgp1.Visible = True
        xgp2.Visible = True
        ' PgBar(0) will hold the employee count, and PgBar(1) counts the employees processed so
        ' far.
        PgBar(0) = 0
        PgBar(1) = 0
        PgBar(2) = 0
        Dim Grp2ByEmp As String
        Dim Job As DataRow
        Dim Emp As DataRow
        Dim Empdt As New DataTable
        Dim View As DataView
        Dim View1 As DataView
        Dim Wd1, Wd2 As Double
        Dim jb1 As Double
        Dim TypeID As String
        Dim Account_Code As String
        Dim WEmp1, WEmp2, WEmp3, OTEmp1, OTEmp2, OTEmp3 As Double
        Dim PriceH1, PriceH2, PriceH3 As Double
        Dim Cost1, Cost2, Cost3, CostOT1, CostOT2 As Double
        Dim PriceHot1, PriceHot2 As Double
        Dim Account_CodeOT As String
        Dim sValue As Double
        Dim mGroup2, mMonth As String
        Dim TotalW1, TotalW2 As Double
        Dim TotalOT1, TotalOT2 As Double
        Dim sValue2 As Double
        Try
            ' On a later call, Tables.Add throws because the name is already in ds_Table. The
            ' empty Catch then lets the run continue with the table made the first time.
            Empdt.TableName = "Tmp_InDirectPerson"
            ' The per-employee query does not return these columns. The loops write them into each
            ' job row: W and OT become shares, while J and TotalO keep the raw hours.
            Empdt.Columns.Add(New DataColumn("W1", GetType(Double)))
            Empdt.Columns.Add(New DataColumn("W2", GetType(Double)))
            Empdt.Columns.Add(New DataColumn("W3", GetType(Double)))
            Empdt.Columns.Add(New DataColumn("OT1", GetType(Double)))
            Empdt.Columns.Add(New DataColumn("OT2", GetType(Double)))
            Empdt.Columns.Add(New DataColumn("OT3", GetType(Double)))
            Empdt.Columns.Add(New DataColumn("J1", GetType(Double)))
            Empdt.Columns.Add(New DataColumn("J2", GetType(Double)))
            Empdt.Columns.Add(New DataColumn("J3", GetType(Double)))
            Empdt.Columns.Add(New DataColumn("TotalO1", GetType(Double)))
            Empdt.Columns.Add(New DataColumn("TotalO2", GetType(Double)))
            ds_Table.Tables.Add(Empdt)
        Catch ex As Exception
        End Try
        Try
            ' Clearing before each fill keeps rows from an earlier run out. The Catch covers the
            ' first run, when the table does not exist yet and the lookup returns Nothing.
            ds_Table.Tables("TAM_GroupProduct2").Clear()
        Catch ex As Exception
        End Try
        sqlStr = " SELECT *   FROM   TAM_GroupProduct2  "
        ' This table supplies the regular and overtime account codes that View looks up for each
        ' group further down.
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_GroupProduct2", False)
        ' mGroup2 holds the year text. It is used as Y_ and as payYear throughout.
        mGroup2 = Me.MccYear.Text
        mMonth = CType(Me.mccMonth.Value, String)


        Try
            ds_Table.Tables("PNT_Person").Clear()
        Catch ex As Exception
        End Try
        ' Returns one row per person linked to a group in Tmp_InDirect, with the salary type, the
        ' two Cmb descriptions and VelnoRio_Food. LoginTime.sqlForm is spliced in before the joins
        ' and LoginTime.L_Wh at the end. Distinct collapses the repeats the joins produce, but a
        ' person whose joined rows differ in any selected column still appears once per distinct
        ' combination.
        sqlStr = " SELECT  Distinct  Tmp_InDirect.PersonID ,PNT_Person.TypeProcessSalary " &
                 " ,PNM_Cmb1.Cmb1Code , PNM_Cmb1.Cmb1NameT, PNM_Cmb2.Cmb2Code , PNM_Cmb2.Cmb2NameT  ,TAP_DataTime.VelnoRio_Food  " &
                 LoginTime.sqlForm &
                 " INNER JOIN  Tmp_InDirect ON PNT_Person.PersonID = Tmp_InDirect.PersonID     INNER JOIN TAM_GroupProduct2 ON Tmp_InDirect.TAM_GroupProduct2ID = TAM_GroupProduct2.TAM_GroupProduct2ID  INNER Join TAP_DataTime ON  PNT_Person.PersonID =  TAP_DataTime.PersonID " &
                 LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "PNT_Person", False)

        View = New DataView(ds_Table.Tables("TAM_GroupProduct2"))
        Try
            ds_Table.Tables("SumJob").Clear()
        Catch ex As Exception
        End Try

        ' Direct hours per group pair for the chosen year and month. They are read once, before
        ' the employee loop, so rows inserted during this run never change these totals.
        sqlStr = " SELECT  TAM_GroupProduct1ID, TAM_GroupProduct2ID, " &
           "SUM(H1) AS W1, SUM(H2) AS W2 ,  SUM(H3) AS W3,  SUM(O1) AS OT1, SUM(O2) AS OT2 , SUM(O3) AS OT3    " &
                 "FROM   tmp_CostJob   Where  Y_ =" & Val(mGroup2) & " and  M_ =" & Val(mMonth) & "  and TypeID ='Direct'   " &
                 "GROUP BY TAM_GroupProduct1ID, TAM_GroupProduct2ID "


        da_Table.GetDataset(ds_Table, sqlStr, "SumJob", False)

        ' View1 is refiltered for each job to find that job's group pair in these totals.
        View1 = New DataView(ds_Table.Tables("SumJob"))
        TypeID = ""

        ' PgBar(0) is the divisor for the progress percentage. The loop body only runs when there
        ' is at least one row, so it is never zero there.
        PgBar(0) = ds_Table.Tables("PNT_Person").Rows.Count
        ' The ? markers are positional, so parameters must be added in this column order. p1 to p6
        ' fill Y_ through PersonID and p7 to p18 fill H1, SH1 through SO3. p19 is Account_Code,
        ' p20 TypeEmp, p21 and p22 are CM1 and CM2, and p23 is Memo_. p24 to p28 take the raw
        ' hours and p29 to p33 the percentages. SHP and OTP are fixed at 0 and CKtypeDL at 1.
        cmdsqlStr = "Insert into tmp_CostJob " &
            "(Y_, M_,TAM_GroupProduct1ID,TAM_GroupProduct2ID,TypeID ,PersonID ,H1,SH1,H2,SH2,H3,SH3,O1,SO1,O2,SO2,O3,SO3 ," &
                          "Account_Code ,SHP,OTP,TypeEmp,CM1,CM2,Memo_ ,TotalJoB1,TotalJoB2,TotalJoB3,TotalO1,TotalO2 ,PW1,PW2,PW3,POT1,POT2 ,CKtypeDL" &
            ")values(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,0,0,?,?,?,?,?,?,?,?,?,?,?,?,?,?,1) "
        For Each Emp In ds_Table.Tables("PNT_Person").Rows
            ' A null or any other value of VelnoRio_Food is treated as "In Direct".
            If (Emp("VelnoRio_Food") & "") = "Direct" Then
                TypeID = "Direct"
            Else
                TypeID = "In Direct"
            End If
            ' Lets pending window messages run so the progress bar repaints while this loop holds
            ' the thread.
            System.Windows.Forms.Application.DoEvents()
            PgBar(1) += 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                ' For example, 3 of 12 employees done gives Int(25) = 25. Updates stop once
                ' BarValue reaches BarMax.
                XtraProgressBar1.BarValue = Int(PgBar(1) / PgBar(0) * 100)
                XtraProgressBar1.TextBegin = "In Direct /Direct ....    "
                XtraProgressBar1.BarPerformStep(False)
            End If
            Try
                ds_Table.Tables("Tmp_InDirectPerson").Clear()
            Catch ex As Exception
            End Try

            ' Job rows for this employee, one per group linked in Tmp_InDirect, each with its
            ' parent group ID. PersonID passes through Val, so the SQL gets a number.
            sqlStr = "SELECT  Tmp_InDirect.PersonID, TAM_GroupProduct2.TAM_GroupProduct1ID, TAM_GroupProduct2.TAM_GroupProduct2ID " &
                         "FROM   TAM_GroupProduct2 INNER JOIN  Tmp_InDirect ON TAM_GroupProduct2.TAM_GroupProduct2ID = Tmp_InDirect.TAM_GroupProduct2ID Where Tmp_InDirect.personID = " & Val(Emp("personID") & "")
            da_Table.GetDataset(ds_Table, sqlStr, "Tmp_InDirectPerson", False)
            ' Per-employee totals of the raw hours across all their groups. They become the
            ' denominators for the shares and the percentages.
            WEmp1 = 0
            WEmp2 = 0
            WEmp3 = 0
            OTEmp1 = 0
            OTEmp2 = 0
            OTEmp3 = 0

            For Each Job In ds_Table.Tables("Tmp_InDirectPerson").Rows
                Grp2ByEmp = ""
                ' Finds the job's group pair in SumJob. The IDs are concatenated without quotes,
                ' so the filter compares them as numbers.
                View1.RowFilter = "TAM_GroupProduct1ID =" & Job("TAM_GroupProduct1ID") & "  and   TAM_GroupProduct2ID=" & Job("TAM_GroupProduct2ID")
                If View1.Count > 0 Then
                    ' Salary type M ignores the first hours column and uses columns 2 and 3; every
                    ' other type uses columns 1 and 2. The same pairing holds in the share, cost,
                    ' price and deduction steps below.
                    If Emp("TypeProcessSalary") = "M" Then
                        Job("W1") = 0
                        Job("W2") = Val(View1(0)("W2") & "")
                        Job("W3") = Val(View1(0)("W3") & "")

                        Job("J1") = 0
                        Job("J2") = Val(View1(0)("W2") & "")
                        Job("J3") = Val(View1(0)("W3") & "")
                    Else
                        Job("W1") = Val(View1(0)("W1") & "")
                        Job("W2") = Val(View1(0)("W2") & "")
                        Job("W3") = 0

                        Job("J1") = Val(View1(0)("W1") & "")
                        Job("J2") = Val(View1(0)("W2") & "")
                        Job("J3") = 0
                    End If


                    ' Overtime uses only OT1 and OT2 for every salary type; OT3 from SumJob is not
                    ' read.
                    Job("OT1") = Val(View1(0)("OT1") & "")
                    Job("OT2") = Val(View1(0)("OT2") & "")

                    Job("TotalO1") = Val(View1(0)("OT1") & "")
                    Job("TotalO2") = Val(View1(0)("OT2") & "")

                    WEmp1 = WEmp1 + Job("W1")
                    WEmp2 = WEmp2 + Job("W2")
                    WEmp3 = WEmp3 + Job("W3")


                    OTEmp1 = OTEmp1 + Job("OT1")
                    OTEmp2 = OTEmp2 + Job("OT2")
                Else
                    ' A group with no direct hours gets zero shares. Every cost and price for it
                    ' is then zero, so no row is inserted for it.
                    Job("W1") = 0
                    Job("W2") = 0
                    Job("W3") = 0
                    Job("OT1") = 0
                    Job("OT2") = 0
                End If
            Next
            ' Turns hours into shares of the employee's total over the two columns in use, so one
            ' employee's shares add up to 1. Example for a type other than M: group A has W1 30
            ' and W2 10, and group B has W1 20 and W2 40. The divisor is 100, so A gets 0.3 and
            ' 0.1 and B gets 0.2 and 0.4. Only positive values are divided, so while hours are
            ' non-negative the divisor is never zero.
            For Each Job In ds_Table.Tables("Tmp_InDirectPerson").Rows

                If Emp("TypeProcessSalary") = "M" Then
                    If Job("W2") > 0 Then
                        Job("W2") = Job("W2") / (WEmp2 + WEmp3)
                    End If
                    If Job("W3") > 0 Then
                        Job("W3") = Job("W3") / (WEmp2 + WEmp3)
                    End If

                Else
                    If Job("W1") > 0 Then
                        Job("W1") = Job("W1") / (WEmp1 + WEmp2)
                    End If
                    If Job("W2") > 0 Then
                        Job("W2") = Job("W2") / (WEmp1 + WEmp2)
                    End If

                End If
                ' Overtime shares are formed the same way, over OT1 and OT2.
                If Job("OT1") > 0 Then
                    Job("OT1") = Job("OT1") / (OTEmp1 + OTEmp2)
                End If
                If Job("OT2") > 0 Then
                    Job("OT2") = Job("OT2") / (OTEmp1 + OTEmp2)
                End If

            Next
            ' TotalW1 and TotalW2 are the amounts to spread. Each stays 0 when its query finds no
            ' payment for this employee, company, month, period 01 and year.
            TotalW1 = 0
            TotalW2 = 0
            Try
                ds_DataLoad.Tables("Payroll").Rows.Clear()
            Catch ex As Exception
            End Try
            ' Takes only the first row's Amount. Month and year are padded to at least two digits
            ' by Format with "00".
            sqlStr = " SELECT   PRT_Payment.Amount " & _
                     "   FROM    PRT_Payment INNER JOIN  PR_ConfigIncome ON  PRT_Payment.IncomeAuto =  PR_ConfigIncome.IncomeAuto " & _
                     " Where PRT_Payment.IncomeAuto= 'A1'   and " & _
                     " (PR_ConfigIncome.ID_Company = " & LoginTime.ID_Company & " ) AND (PRT_Payment.PersonID = " & Val(Emp("PersonID") & "") & ") AND (PRT_Payment.PayMonth = '" & Format(Val(mMonth), "00") & "') AND (PRT_Payment.payPeriod = '" & Format(Val(1), "00") & "') AND  (PRT_Payment.payYear = '" & Format(Val(mGroup2), "00") & "')  "
            da_DataLoad.GetDataset(ds_DataLoad, sqlStr, "Payroll", False)
            If ds_DataLoad.Tables("Payroll").Rows.Count > 0 Then
                TotalW1 = Val(ds_DataLoad.Tables("Payroll").Rows(0)("Amount") & "")
            End If
            Try
                ds_DataLoad.Tables("Payroll").Rows.Clear()
            Catch ex As Exception
            End Try
            ' SUM without GROUP BY always returns one row. When nothing matches, Total is null,
            ' and & "" with Val turns it into 0.
            sqlStr = " SELECT  sum( PRT_Payment.Amount ) as Total" & _
                     "   FROM    PRT_Payment INNER JOIN  PR_ConfigIncome ON  PRT_Payment.IncomeAuto =  PR_ConfigIncome.IncomeAuto " & _
                     " Where PRT_Payment.IncomeAuto in ('A2','A3','A4','A5','A6','A7')   and " & _
                     " (PR_ConfigIncome.ID_Company = " & LoginTime.ID_Company & " ) AND (PRT_Payment.PersonID = " & Val(Emp("PersonID") & "") & ") AND (PRT_Payment.PayMonth = '" & Format(Val(mMonth), "00") & "') AND (PRT_Payment.payPeriod = '" & Format(Val(1), "00") & "') AND  (PRT_Payment.payYear = '" & Format(Val(mGroup2), "00") & "')  "
            da_DataLoad.GetDataset(ds_DataLoad, sqlStr, "Payroll", False)
            If ds_DataLoad.Tables("Payroll").Rows.Count > 0 Then
                TotalW2 = Val(ds_DataLoad.Tables("Payroll").Rows(0)("Total") & "")
            End If
            Try
                ds_DataLoad.Tables("jobByEmp").Clear()
            Catch ex As Exception
            End Try
            ' The amounts already held by this employee's existing Direct rows for the month. This
            ' runs before any of the employee's new rows are inserted, so only earlier rows are
            ' counted.
            sqlStr = " SELECT SUM(H1) AS W1, SUM(H2) AS W2, SUM(O1) AS OT1, " & _
                                "SUM(O2) AS OT2, SUM(SH1) AS S_1, SUM(SH2) AS S_2,SUM(SH3) AS S_3, SUM(SO1) AS SO_1, SUM(SO2) AS SO_2    " & _
                                     "FROM   tmp_CostJob   Where  Y_ =" & Val(mGroup2) & " and  M_ =" & Val(mMonth) & "  and TypeID ='Direct'  and   PersonID = " & Val(Emp("PersonID") & "") & ""

            da_DataLoad.GetDataset(ds_DataLoad, sqlStr, "jobByEmp", False)
            If ds_DataLoad.Tables("jobByEmp").Rows.Count > 0 Then
                ' Subtracts what those rows already took, so only the remainder is spread. M uses
                ' S_2 and S_3 and other types use S_1 and S_2, matching the columns priced below.
                ' Example: an A1 of 15000 with 4000 and 3000 already booked leaves 8000.
                If Emp("TypeProcessSalary") = "M" Then
                    TotalW1 -= Val(ds_DataLoad.Tables("jobByEmp").Rows(0)("S_2") & "") + Val(ds_DataLoad.Tables("jobByEmp").Rows(0)("S_3") & "")
                Else
                    TotalW1 -= Val(ds_DataLoad.Tables("jobByEmp").Rows(0)("S_1") & "") + Val(ds_DataLoad.Tables("jobByEmp").Rows(0)("S_2") & "")
                End If
                TotalW2 -= Val(ds_DataLoad.Tables("jobByEmp").Rows(0)("SO_1") & "") + Val(ds_DataLoad.Tables("jobByEmp").Rows(0)("SO_2") & "")
                ' A remainder below zero is clamped to 0, so no negative price is written.
                If TotalW1 < 0 Then
                    TotalW1 = 0
                End If
                If TotalW2 < 0 Then
                    TotalW2 = 0
                End If


            End If

            ' The rates that the cost values multiply, reset for each employee before the job
            ' loop.
            Wd1 = 0
            Wd2 = 0
            TotalOT1 = 0
            TotalOT2 = 0
            For Each Job In ds_Table.Tables("Tmp_InDirectPerson").Rows

                ' Every amount and code is reset for each job, so nothing carries over from the
                ' previous group.
                Cost1 = 0
                PriceH1 = 0
                Cost2 = 0
                PriceH2 = 0
                Cost3 = 0
                PriceH3 = 0
                CostOT1 = 0
                PriceHot1 = 0
                CostOT2 = 0
                PriceHot2 = 0
                sValue = 0
                sValue2 = 0
                Account_Code = ""
                Account_CodeOT = ""

                ' Looks up the group's regular and overtime account codes. Both stay empty when
                ' the group is not in TAM_GroupProduct2.
                View.RowFilter = "TAM_GroupProduct2ID=" & Job("TAM_GroupProduct2ID")
                If View.Count > 0 Then
                    Account_Code = View(0)("Account_Code") & ""
                    Account_CodeOT = View(0)("Account_CodeOT") & ""
                End If

                If Emp("TypeProcessSalary") = "M" Then
                    Cost1 = 0
                    Cost2 = Job("W2") * Wd1
                    Cost3 = Job("W3") * Wd2

                Else
                    Cost1 = Job("W1") * Wd1
                    Cost2 = Job("W2") * Wd2
                    Cost3 = 0
                End If
                CostOT1 = Job("OT1") * TotalOT1
                CostOT2 = Job("OT2") * TotalOT2
                ' Each cost is divided by 60, rounded by formatting with the CkDigi pattern, then
                ' parsed back with Val.
                Cost1 = Val(Format(Cost1 / 60, CkDigi) & "")
                Cost2 = Val(Format(Cost2 / 60, CkDigi) & "")
                Cost3 = Val(Format(Cost3 / 60, CkDigi) & "")
                CostOT1 = Val(Format(CostOT1 / 60, CkDigi) & "")
                CostOT2 = Val(Format(CostOT2 / 60, CkDigi) & "")
                If Emp("TypeProcessSalary") = "M" Then
                    PriceH1 = 0
                    ' Each price is the group's share times the remaining amount; for example, a
                    ' share of 0.3 of 8000 gives 2400. Format rounds it to CkDigi, and the string
                    ' converts back to Double on assignment.
                    PriceH2 = (Job("W2") * TotalW1)
                    PriceH2 = Format(PriceH2, CkDigi)
                    PriceH3 = (Job("W3") * TotalW1)
                    PriceH3 = Format(PriceH3, CkDigi)
                Else
                    PriceH1 = (Job("W1") * TotalW1)
                    PriceH1 = Format(PriceH1, CkDigi)
                    PriceH2 = (Job("W2") * TotalW1)
                    PriceH2 = Format(PriceH2, CkDigi)
                    PriceH3 = 0
                End If
                ' Overtime prices spread the A2 to A7 remainder by the overtime shares.
                PriceHot1 = (Job("OT1") * TotalW2)
                PriceHot1 = Format(PriceHot1, CkDigi)
                PriceHot2 = (Job("OT2") * TotalW2)
                PriceHot2 = Format(PriceHot2, CkDigi)
                ' Writes one combined row when the two codes match or only one is set, using
                ' whichever is set. When both are set and differ, the regular and overtime amounts
                ' go into separate rows under their own codes. Two empty codes count as matching
                ' and give one row with an empty code.
                If Account_Code = Account_CodeOT Or (Account_Code = "" And Account_CodeOT <> "") Or (Account_Code <> "" And Account_CodeOT = "") Then
                    If Account_Code = "" Then
                        Account_Code = Account_CodeOT
                    End If
                    ' A row is written only when some amount is above zero, so a group with
                    ' nothing to spread leaves no row.
                    If (Cost1 > 0 Or PriceH1 > 0 Or Cost2 > 0 Or PriceH2 > 0 Or Cost3 > 0 Or PriceH3 > 0 Or CostOT1 > 0 Or PriceHot1 > 0 Or CostOT2 > 0 Or PriceHot2 > 0 Or sValue > 0 Or sValue2 > 0) Then

                        ' Each insert runs on its own connExecute and transaction. A failure rolls
                        ' back and reports only that row, the loop goes on, and rows already
                        ' committed stay.
                        cExecute = New connExecute("")
                        Try
                            cExecute.sqlStr = cmdsqlStr
                            cExecute.BeginTransaction()
                            cExecute.cmdConnection()
                            cExecute.Transaction()
                            cExecute.sqlParameter_Value("@p1", "I", mGroup2)
                            cExecute.sqlParameter_Value("@p2", "I", mMonth)
                            cExecute.sqlParameter_Value("@p3", "NM", Job("TAM_GroupProduct1ID") & "")
                            cExecute.sqlParameter_Value("@p4", "NM", Job("TAM_GroupProduct2ID") & "")
                            cExecute.sqlParameter_Value("@p5", "NV", TypeID)
                            ' Here and in the overtime row, @p6 takes PersonID from the job row;
                            ' the regular row takes it from Emp. Both hold the same person,
                            ' because the job query filters on that ID.
                            cExecute.sqlParameter_Value("@p6", "NM", Job("PersonID"))
                            cExecute.sqlParameter_Value("@p7", "F", Cost1)
                            cExecute.sqlParameter_Value("@p8", "F", PriceH1)
                            cExecute.sqlParameter_Value("@p9", "F", Cost2)
                            cExecute.sqlParameter_Value("@p10", "F", PriceH2)
                            cExecute.sqlParameter_Value("@p11", "F", Cost3)
                            cExecute.sqlParameter_Value("@p12", "F", PriceH3)
                            cExecute.sqlParameter_Value("@p13", "F", CostOT1)
                            cExecute.sqlParameter_Value("@p14", "F", PriceHot1)
                            cExecute.sqlParameter_Value("@p15", "F", CostOT2)
                            cExecute.sqlParameter_Value("@p16", "F", PriceHot2)
                            cExecute.sqlParameter_Value("@p17", "F", sValue)
                            cExecute.sqlParameter_Value("@p18", "F", sValue2)
                            cExecute.sqlParameter_Value("@p19", "NV", Account_Code)
                            cExecute.sqlParameter_Value("@p20", "NV", Emp("TypeProcessSalary"))
                            cExecute.sqlParameter_Value("@p21", "NV", Emp("Cmb1Code") & " " & Emp("Cmb1NameT"))
                            cExecute.sqlParameter_Value("@p22", "NV", Emp("Cmb2Code") & " " & Emp("Cmb2NameT"))
                            ' Memo_ gets Grp2ByEmp, which is set to an empty string at the start
                            ' of each job.
                            cExecute.sqlParameter_Value("@p23", "NV", Grp2ByEmp)
                            cExecute.sqlParameter_Value("@p24", "F", Job("J1"))
                            cExecute.sqlParameter_Value("@p25", "F", Job("J2"))
                            cExecute.sqlParameter_Value("@p26", "F", Job("J3"))
                            cExecute.sqlParameter_Value("@p27", "F", Job("TotalO1"))
                            cExecute.sqlParameter_Value("@p28", "F", Job("TotalO2"))

                            ' This is the group's direct hours as a percentage of all the
                            ' employee's direct hours. For example, 30 of 40 gives 75. The
                            ' percentages are stored as 0 when the employee has no direct hours.
                            jb1 = DirectPct(Job("J1"), WEmp1 + WEmp2 + WEmp3)
                            cExecute.sqlParameter_Value("@p29", "F", jb1)
                            jb1 = DirectPct(Job("J2"), WEmp1 + WEmp2 + WEmp3)
                            cExecute.sqlParameter_Value("@p30", "F", jb1)
                            jb1 = DirectPct(Job("J3"), WEmp1 + WEmp2 + WEmp3)
                            cExecute.sqlParameter_Value("@p31", "F", jb1)
                            ' Overtime percentages are 0 when the employee has no A2 to A7
                            ' remainder. Otherwise each is TotalO over OTEmp1 + OTEmp2, times 100;
                            ' for example, 6 of 8 hours gives 75.
                            If TotalW2 = 0 Then
                                jb1 = 0
                                cExecute.sqlParameter_Value("@p32", "F", jb1)
                                jb1 = 0
                                cExecute.sqlParameter_Value("@p33", "F", jb1)
                            Else
                                jb1 = Val(Format(((Job("TotalO1") / (OTEmp1 + OTEmp2)) * 100), CkDigi))
                                cExecute.sqlParameter_Value("@p32", "F", jb1)
                                jb1 = Val(Format(((Job("TotalO2") / (OTEmp1 + OTEmp2)) * 100), CkDigi))
                                cExecute.sqlParameter_Value("@p33", "F", jb1)
                            End If


                            cExecute.ExecuteNonQuery()
                            cExecute.Commit()
                        Catch ex As Exception
                            cExecute.Rollback()
                            MsgBox("error:" & ex.Message)
                        End Try
                    End If
                Else
                    ' This row goes under Account_Code. The overtime columns p13 to p18 are fixed
                    ' at 0, so overtime amounts are not counted twice.
                    If Cost1 > 0 Or PriceH1 > 0 Or Cost2 > 0 Or PriceH2 > 0 Or Cost3 > 0 Or PriceH3 > 0 Then
                        cExecute = New connExecute("")
                        Try
                            cExecute.sqlStr = cmdsqlStr
                            cExecute.BeginTransaction()
                            cExecute.cmdConnection()
                            cExecute.Transaction()
                            cExecute.sqlParameter_Value("@p1", "I", mGroup2)
                            cExecute.sqlParameter_Value("@p2", "I", mMonth)
                            cExecute.sqlParameter_Value("@p3", "NM", Job("TAM_GroupProduct1ID") & "")
                            cExecute.sqlParameter_Value("@p4", "NM", Job("TAM_GroupProduct2ID") & "")
                            cExecute.sqlParameter_Value("@p5", "NV", TypeID)
                            cExecute.sqlParameter_Value("@p6", "NM", Emp("PersonID"))
                            cExecute.sqlParameter_Value("@p7", "F", Cost1)
                            cExecute.sqlParameter_Value("@p8", "F", PriceH1)
                            cExecute.sqlParameter_Value("@p9", "F", Cost2)
                            cExecute.sqlParameter_Value("@p10", "F", PriceH2)
                            cExecute.sqlParameter_Value("@p11", "F", Cost3)
                            cExecute.sqlParameter_Value("@p12", "F", PriceH3)
                            cExecute.sqlParameter_Value("@p13", "F", 0)
                            cExecute.sqlParameter_Value("@p14", "F", 0)
                            cExecute.sqlParameter_Value("@p15", "F", 0)
                            cExecute.sqlParameter_Value("@p16", "F", 0)
                            cExecute.sqlParameter_Value("@p17", "F", 0)
                            cExecute.sqlParameter_Value("@p18", "F", 0)
                            cExecute.sqlParameter_Value("@p19", "NV", Account_Code)
                            cExecute.sqlParameter_Value("@p20", "NV", Emp("TypeProcessSalary"))
                            cExecute.sqlParameter_Value("@p21", "NV", Emp("Cmb1Code") & " " & Emp("Cmb1NameT"))
                            cExecute.sqlParameter_Value("@p22", "NV", Emp("Cmb2Code") & " " & Emp("Cmb2NameT"))
                            cExecute.sqlParameter_Value("@p23", "NV", Grp2ByEmp)
                            cExecute.sqlParameter_Value("@p24", "F", Job("J1"))
                            cExecute.sqlParameter_Value("@p25", "F", Job("J2"))
                            cExecute.sqlParameter_Value("@p26", "F", Job("J3"))
                            cExecute.sqlParameter_Value("@p27", "F", Job("TotalO1"))
                            cExecute.sqlParameter_Value("@p28", "F", Job("TotalO2"))

                            ' Same direct percentages as in the combined row.
                            jb1 = DirectPct(Job("J1"), WEmp1 + WEmp2 + WEmp3)
                            cExecute.sqlParameter_Value("@p29", "F", jb1)
                            jb1 = DirectPct(Job("J2"), WEmp1 + WEmp2 + WEmp3)
                            cExecute.sqlParameter_Value("@p30", "F", jb1)
                            jb1 = DirectPct(Job("J3"), WEmp1 + WEmp2 + WEmp3)
                            cExecute.sqlParameter_Value("@p31", "F", jb1)
                            If TotalW2 = 0 Then
                                jb1 = 0
                                cExecute.sqlParameter_Value("@p32", "F", jb1)
                                jb1 = 0
                                cExecute.sqlParameter_Value("@p33", "F", jb1)
                            Else
                                jb1 = Val(Format(((Job("TotalO1") / (OTEmp1 + OTEmp2)) * 100), CkDigi))
                                cExecute.sqlParameter_Value("@p32", "F", jb1)
                                jb1 = Val(Format(((Job("TotalO2") / (OTEmp1 + OTEmp2)) * 100), CkDigi))
                                cExecute.sqlParameter_Value("@p33", "F", jb1)
                            End If
                            cExecute.ExecuteNonQuery()
                            cExecute.Commit()
                        Catch ex As Exception
                            cExecute.Rollback()
                            MsgBox("error:" & ex.Message)
                        End Try
                    End If
                    ' This overtime row goes under Account_CodeOT. Its regular columns p7 to p12
                    ' are 0, while the raw hours and percentages repeat those of the regular row.
                    If CostOT1 > 0 Or PriceHot1 > 0 Or CostOT2 > 0 Or PriceHot2 > 0 Or sValue > 0 Or sValue2 > 0 Then

                        cExecute = New connExecute("")
                        Try
                            cExecute.sqlStr = cmdsqlStr
                            cExecute.BeginTransaction()
                            cExecute.cmdConnection()
                            cExecute.Transaction()
                            cExecute.sqlParameter_Value("@p1", "I", mGroup2)
                            cExecute.sqlParameter_Value("@p2", "I", mMonth)
                            cExecute.sqlParameter_Value("@p3", "NM", Job("TAM_GroupProduct1ID") & "")
                            cExecute.sqlParameter_Value("@p4", "NM", Job("TAM_GroupProduct2ID") & "")
                            cExecute.sqlParameter_Value("@p5", "NV", TypeID)
                            cExecute.sqlParameter_Value("@p6", "NM", Job("PersonID"))
                            cExecute.sqlParameter_Value("@p7", "F", 0)
                            cExecute.sqlParameter_Value("@p8", "F", 0)
                            cExecute.sqlParameter_Value("@p9", "F", 0)
                            cExecute.sqlParameter_Value("@p10", "F", 0)
                            cExecute.sqlParameter_Value("@p11", "F", 0)
                            cExecute.sqlParameter_Value("@p12", "F", 0)
                            cExecute.sqlParameter_Value("@p13", "F", CostOT1)
                            cExecute.sqlParameter_Value("@p14", "F", PriceHot1)
                            cExecute.sqlParameter_Value("@p15", "F", CostOT2)
                            cExecute.sqlParameter_Value("@p16", "F", PriceHot2)
                            cExecute.sqlParameter_Value("@p17", "F", sValue)
                            cExecute.sqlParameter_Value("@p18", "F", sValue2)
                            cExecute.sqlParameter_Value("@p19", "NV", Account_CodeOT)
                            cExecute.sqlParameter_Value("@p20", "NV", Emp("TypeProcessSalary"))
                            cExecute.sqlParameter_Value("@p21", "NV", Emp("Cmb1Code") & " " & Emp("Cmb1NameT"))
                            cExecute.sqlParameter_Value("@p22", "NV", Emp("Cmb2Code") & " " & Emp("Cmb2NameT"))
                            cExecute.sqlParameter_Value("@p23", "NV", Grp2ByEmp)
                            cExecute.sqlParameter_Value("@p24", "F", Job("J1"))
                            cExecute.sqlParameter_Value("@p25", "F", Job("J2"))
                            cExecute.sqlParameter_Value("@p26", "F", Job("J3"))
                            cExecute.sqlParameter_Value("@p27", "F", Job("TotalO1"))
                            cExecute.sqlParameter_Value("@p28", "F", Job("TotalO2"))

                            jb1 = DirectPct(Job("J1"), WEmp1 + WEmp2 + WEmp3)
                            cExecute.sqlParameter_Value("@p29", "F", jb1)
                            jb1 = DirectPct(Job("J2"), WEmp1 + WEmp2 + WEmp3)
                            cExecute.sqlParameter_Value("@p30", "F", jb1)
                            jb1 = DirectPct(Job("J3"), WEmp1 + WEmp2 + WEmp3)
                            cExecute.sqlParameter_Value("@p31", "F", jb1)
                            If TotalW2 = 0 Then
                                jb1 = 0
                                cExecute.sqlParameter_Value("@p32", "F", jb1)
                                jb1 = 0
                                cExecute.sqlParameter_Value("@p33", "F", jb1)
                            Else
                                jb1 = Val(Format(((Job("TotalO1") / (OTEmp1 + OTEmp2)) * 100), CkDigi))
                                cExecute.sqlParameter_Value("@p32", "F", jb1)
                                jb1 = Val(Format(((Job("TotalO2") / (OTEmp1 + OTEmp2)) * 100), CkDigi))
                                cExecute.sqlParameter_Value("@p33", "F", jb1)
                            End If
                            cExecute.ExecuteNonQuery()
                            cExecute.Commit()
                        Catch ex As Exception
                            cExecute.Rollback()
                            MsgBox("error:" & ex.Message)
                        End Try
                    End If
                End If

            Next

        Next

        ' Reached after every employee is processed. An exception thrown outside the insert Try
        ' blocks skips these lines and leaves the panels shown.
        xgp1.Visible = False
        xgp2.Visible = False
    End Sub

    ''' <summary>
    ''' A group's direct hours J as a percentage of the employee's direct hours WAll, formatted to
    ''' CkDigi. It is 0 when the employee has no direct hours.
    ''' </summary>
    Private Function DirectPct(ByVal J As Object, ByVal WAll As Double) As Double
        ' J arrives as the Object from the job row and is divided late-bound. The result is
        ' rounded through the CkDigi format and parsed back with Val; for example, 10 of 40 gives
        ' 25.
        If WAll > 0 Then Return Val(Format(((J / WAll) * 100), CkDigi))
        Return 0
    End Function

End Class
