' Transfers per-person totals from tmpDiligenInterubble into the payroll amount table PRT_AMount
' once the user confirms. _InterRubDiligemt loads the people whose temporary total for the source
' year, month and period is positive. Then, for each checked row of the form's Incom and Dec
' tables, it looks up each person's existing PRT_AMount row and either updates it or inserts a new
' one. ckTypeAdd and ckTypeClr choose whether the total is added or replaces. QuoteLiteral escapes
' values that go inside quoted SQL literals.
Partial Public Class FrmSenTopayroll
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads its inputs from the form's controls and datasets, and writes straight to the database;
    ''' it returns nothing.
    ''' </summary>
    Private Sub _InterRubDiligemt()
        Dim R_Data, R_Find As DataRow
        Dim strMonth, strPeriod, strYear As String
        ' Answering No leaves the database and datasets untouched; any other result runs the
        ' transfer.
        If MessageBox.Show(TMsg.คุณต้องการที่จะโอน + New_DaTA + " " + TMsg.เดือน + " " + mccMonth1.Text + "  " + TMsg.งวด + "  " + ccmPeriod1.Text + "  " + TMsg.ปี + " " + ccmYear1.Value.Year.ToString + " " + TMsg.ส่งระบบเงินเดือนใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Try
            ' Empties the Person table so the query below refills it fresh. Any exception is
            ' swallowed, for instance when the table does not yet exist in ds_Table.
            ' FileSystem.Reset closes files opened through the Visual Basic FileOpen functions.
            ds_Table.Tables("Person").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try
        ' Periods 1 to 5 each add a filter on the matching PRT_DataPay flag to Wh. Any other
        ' period text adds no filter, so every joined person qualifies.
        If ccmPeriod1.Text = "1" Then
            Wh += " and PRT_DataPay.Period1=1 "
        End If
        If ccmPeriod1.Text = "2" Then
            Wh += " and PRT_DataPay.Period2=1 "
        End If
        If ccmPeriod1.Text = "3" Then
            Wh += " and PRT_DataPay.Period3=1 "
        End If
        If ccmPeriod1.Text = "4" Then
            Wh += " and PRT_DataPay.Period4=1 "
        End If
        If ccmPeriod1.Text = "5" Then
            Wh += " and PRT_DataPay.Period5=1 "
        End If
        sqlStr = M_Declared.LoginTime.sqlPersonName + ",totalSalary  as  BackPay  " + M_Declared.LoginTime.sqlForm _
        + "  INNER JOIN  PRT_DataPay ON  PNT_Person.PersonID =  PRT_DataPay.PersonID  "
        ' Source rows come from ccmYear, mccMonth and ccmPeriod, but writes go to ccmYear1,
        ' mccMonth1 and ccmPeriod1. Only totalSalary > 0 joins, so people with zero or negative
        ' amounts get nothing written.
        sqlStr += " INNER JOIN  tmpDiligenInterubble  ON (PNT_Person.PersonID =  tmpDiligenInterubble.PersonID and  tmpDiligenInterubble.Y_ ='" + ccmYear.Value.Year.ToString + "' and  tmpDiligenInterubble.M_='" & QuoteLiteral(mccMonth.Value) & "' And tmpDiligenInterubble.P_ = '" & QuoteLiteral(ccmPeriod.Text) & "'  and tmpDiligenInterubble.totalSalary >0    )" _
         & M_Declared.LoginTime.L_Wh & " " & " " & Wh & " Order by PNT_Person.PersonCode"
        ' Fills ds_Table's Person table with one row per matching person, ordered by PersonCode,
        ' where BackPay is that person's totalSalary.
        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)
        ' Period and month are stored as two-digit text, so "1" becomes "01" and a month value of
        ' 3 becomes "03". The lookup and the write use the same padded keys.
        Dim R_period As String = ccmPeriod1.Text.PadLeft(2, "0"c)
        Dim R_Month As String = mccMonth1.Value
        R_Month = R_Month.PadLeft(2, "0"c)

        ' Every Incom row whose ck column is True receives the same BackPay for every person,
        ' keyed by that row's IncomeAuto code.
        For Each R_Find In ds_Table.Tables("Incom").Rows
            If R_Find("ck") = True Then
                For Each R_Data In ds_Table.Tables("Person").Rows
                    Try
                        ' The ck table is reused as a scratch result for each person, so it is
                        ' cleared first. Otherwise rows from the previous lookup would make the
                        ' count below non-zero.
                        ds_Table.Tables("ck").Clear()
                        FileSystem.Reset()
                    Catch ex As Exception

                    End Try
                    ' A row counts as existing when it matches the destination period, month,
                    ' year, IncomeAuto code and PersonID. The year is the destination picker's
                    ' year as digits, and PersonID is concatenated unquoted.
                    sqlStr = "select PersonID From PRT_Amount Where AmountPeriod='" + QuoteLiteral(R_period) + "'  and AmountMonth='" + QuoteLiteral(R_Month) + "' and AmountYear='" + ccmYear1.Value.Year.ToString + "' and IncomeAuto='" _
                    & QuoteLiteral(R_Find("IncomeAuto")) & "' and personID=" & R_Data("PersonID")
                    da_Table.GetDataset(ds_Table, sqlStr, "ck", False)
                    ' Each write runs in its own transaction and is committed at once. If an
                    ' exception escapes partway through, the rows already committed stay in the
                    ' database.
                    If ds_Table.Tables("ck").Rows.Count > 0 Then
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        ' Add mode adds BackPay to the stored amount; for example, 500 stored plus
                        ' 200 gives 700. Replace mode overwrites the amount with 200. If both
                        ' boxes are checked, replace wins because it is assigned second.
                        If ckTypeAdd.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=Amountmoney + ?   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=? "
                        End If
                        If ckTypeClr.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=?   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=? "
                        End If
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        ' The placeholders are positional "?" marks, so the call order must match
                        ' the SQL. The amount comes first here, followed by the five key columns
                        ' in WHERE order. BackPay is formatted with CkDigi before binding.
                        cExecute.sqlParameter_Value("@p1", "DO", Format(R_Data("BackPay"), CkDigi))
                        cExecute.sqlParameter_Value("@p2", "NV", R_period)
                        cExecute.sqlParameter_Value("@p3", "NV", R_Month)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", R_Find("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "NM", R_Data("PersonID"))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    Else
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        ' No stored row exists for this person and code, so one is created with
                        ' the padded period and month and the destination year.
                        cmdsqlStr = " INSERT INTO PRT_AMount(PersonID,AmountPeriod,Amountmonth,AmountYear,IncomeAuto,AmountMoney)  VALUES(?,?,?,?,?,?) "
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        ' The INSERT lists PersonID first and AmountMoney last, so the parameter
                        ' order here is the reverse of the UPDATE's order for those two values.
                        cExecute.sqlParameter_Value("@p1", "NM", R_Data("Personid"))
                        cExecute.sqlParameter_Value("@p2", "NV", R_period)
                        cExecute.sqlParameter_Value("@p3", "NV", R_Month)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", R_Find("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "DO", Format(R_Data("BackPay"), CkDigi))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    End If
                Next
            End If
        Next
        ' This loop repeats the income logic for each checked Dec row, writing the same BackPay
        ' under each deduction's IncomeAuto code.
        For Each R_Find In ds_Table.Tables("Dec").Rows
            If R_Find("ck") = True Then
                For Each R_Data In ds_Table.Tables("Person").Rows
                    Try
                        ds_Table.Tables("ck").Clear()
                        FileSystem.Reset()
                    Catch ex As Exception

                    End Try
                    sqlStr = "select PersonID From PRT_Amount Where AmountPeriod='" + QuoteLiteral(R_period) + "'  and AmountMonth='" + QuoteLiteral(R_Month) + "' and AmountYear='" + ccmYear1.Value.Year.ToString + "' and IncomeAuto='" _
                & QuoteLiteral(R_Find("IncomeAuto")) & "' and personID=" & R_Data("PersonID")
                    da_Table.GetDataset(ds_Table, sqlStr, "ck", False)
                    If ds_Table.Tables("ck").Rows.Count > 0 Then
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        If ckTypeAdd.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=Amountmoney + ?   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=? "
                        End If
                        If ckTypeClr.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=?   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=? "
                        End If
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.sqlParameter_Value("@p1", "DO", Format(R_Data("BackPay"), CkDigi))
                        cExecute.sqlParameter_Value("@p2", "NV", R_period)
                        cExecute.sqlParameter_Value("@p3", "NV", R_Month)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", R_Find("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "NM", R_Data("PersonID"))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    Else
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        cmdsqlStr = " INSERT INTO PRT_AMount(PersonID,AmountPeriod,Amountmonth,AmountYear,IncomeAuto,AmountMoney)  VALUES(?,?,?,?,?,?) "
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.sqlParameter_Value("@p1", "NM", R_Data("Personid"))
                        cExecute.sqlParameter_Value("@p2", "NV", R_period)
                        cExecute.sqlParameter_Value("@p3", "NV", R_Month)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", R_Find("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "DO", Format(R_Data("BackPay"), CkDigi))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    End If
                Next
            End If
        Next
        ' The completion message appears only if no exception escaped the loops above.
        MessageBox.Show(TMsg.เสร็จเรียบร้อย)

    End Sub

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a quoted SQL literal; for example,
    ''' O'Neil becomes O''Neil. Convert.ToString turns Nothing and DBNull into an empty string.
    ''' </summary>
    Private Shared Function QuoteLiteral(ByVal value As Object) As String
        Return Convert.ToString(value).Replace("'", "''")
    End Function
End Class
