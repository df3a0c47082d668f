' Copies positive work-expense amounts into payroll amount records after the user confirms the
' target month, period and year. It loads qualifying people into the "Person" table, then walks
' the checked rows of the "Incom" and "Dec" tables. For each checked item and each person, it
' checks PRT_Amount for an existing record. It then updates that record or inserts a new one, each
' write in its own transaction. It relies on the dataset tables, da_Table, the Wh filter and the
' option check boxes already being set up on the form.
Partial Public Class FrmSenTopayroll
    Inherits System.Windows.Forms.Form

    Private Sub _GalravanExpenses()
        ' Answering No leaves before any table is cleared or any record is written.
        If MessageBox.Show(TMsg.คุณต้องการที่จะโอน & New_DaTA & " " & TMsg.เดือน & " " & Me.mccMonth1.Text & "  " & TMsg.งวด & "  " & Me.ccmPeriod1.Text & "  " & TMsg.ปี & " " & CStr(Me.ccmYear1.Value.Year) & " " & TMsg.ส่งระบบเงินเดือนใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        Try
            ' Errors here are swallowed, so a missing "Person" table, where Tables returns Nothing
            ' and Clear throws, does not stop the transfer.
            Me.ds_Table.Tables("Person").Clear()
            Reset()
        Catch ex As Exception
        End Try
        ' Period text "1" to "5" adds a filter on the matching PRT_DataPay PeriodN flag; any other
        ' text adds no period filter.
        If Me.ccmPeriod1.Text = "1" Then Wh += " and PRT_DataPay.Period1=1 "
        If Me.ccmPeriod1.Text = "2" Then Wh += " and PRT_DataPay.Period2=1 "
        If Me.ccmPeriod1.Text = "3" Then Wh += " and PRT_DataPay.Period3=1 "
        If Me.ccmPeriod1.Text = "4" Then Wh += " and PRT_DataPay.Period4=1 "
        If Me.ccmPeriod1.Text = "5" Then Wh += " and PRT_DataPay.Period5=1 "

        ' Money_ is aliased as BackPay, and the write loops below read it under that name.
        sqlStr = LoginTime.sqlPersonName & ",Money_  as  BackPay  " & LoginTime.sqlForm & "  INNER JOIN  PRT_DataPay ON  PNT_Person.PersonID =  PRT_DataPay.PersonID  "
        ' The inner join keeps only people with a tmp_WorkExpenses row for the chosen year, month
        ' and period whose Money_ is above zero. This filter reads ccmYear and mccMonth, while the
        ' writes below use ccmYear1 and mccMonth1.
        sqlStr += " INNER JOIN  tmp_WorkExpenses  ON (PNT_Person.PersonID =  tmp_WorkExpenses.PersonID and  tmp_WorkExpenses.Y ='" & Me.ccmYear.Value.Year & "' and  tmp_WorkExpenses.M='" & Me.mccMonth.Value & "' And tmp_WorkExpenses.P = '" & SqlText(Me.ccmPeriod1.Text) & "'  and tmp_WorkExpenses.Money_ >0     )" & LoginTime.L_Wh & " " & " " & Me.Wh & " Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)

        Dim mgPeriod As String = Me.ccmPeriod1.Text
        ' The padding keeps stored keys two characters wide: period "1" becomes "01", while "12"
        ' is unchanged.
        mgPeriod = mgPeriod.PadLeft(2, "0"c)
        Dim mgMonth As String = Me.mccMonth1.Value

        mgMonth = mgMonth.PadLeft(2, "0"c)
        Dim dr As DataRow, dr2 As DataRow
        ' Only item rows with ck set are written, and every loaded person receives an amount for
        ' each of them.
        For Each dr2 In Me.ds_Table.Tables("Incom").Rows
            If dr2("ck") = True Then
                For Each dr In Me.ds_Table.Tables("Person").Rows

                    Try
                        ' The "ck" table is emptied before each lookup so that its row count
                        ' reflects only the current person and item.
                        Me.ds_Table.Tables("ck").Clear()
                        Reset()
                    Catch ex As Exception
                    End Try
                    sqlStr = "select PersonID From PRT_Amount Where AmountPeriod='" & SqlText(mgPeriod) & "'  and AmountMonth='" & SqlText(mgMonth) & "' and AmountYear='" & Me.ccmYear1.Value.Year & "' and IncomeAuto='" & SqlText(CStr(dr2("IncomeAuto"))) & "' and personID=" & dr("PersonID")
                    da_Table.GetDataset(ds_Table, sqlStr, "ck", False)
                    ' Finding a row means the record exists and is updated; otherwise a new record
                    ' is inserted.
                    If ds_Table.Tables("ck").Rows.Count > 0 Then
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()

                        If Me.ckTypeAdd.Checked = True Then
                            ' In add mode the amount accumulates: an existing 500 plus a BackPay
                            ' of 200 gives 700.
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=Amountmoney + ?   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=?"
                        End If

                        If Me.ckTypeClr.Checked = True Then
                            ' In clear mode the stored amount is overwritten, so the same case
                            ' gives 200.
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=?   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=?"
                        End If

                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        ' The placeholders are unnamed ?, so parameters must be added in the order
                        ' they appear in the SQL. Here that is the amount first, then period,
                        ' month, year, item and person.
                        cExecute.sqlParameter_Value("@p1", "DO", Format(dr("BackPay"), CkDigi))
                        cExecute.sqlParameter_Value("@p2", "NV", mgPeriod)
                        cExecute.sqlParameter_Value("@p3", "NV", mgMonth)
                        cExecute.sqlParameter_Value("@p4", "NV", Me.ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", dr2("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "NM", dr("Personid"))
                        ' Each person and item pair commits on its own, so rows written before a
                        ' later exception stay committed.
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    Else
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        ' Unlike the update, the insert takes PersonID first and the amount last,
                        ' matching its column list.
                        cmdsqlStr = " INSERT INTO PRT_AMount(PersonID,AmountPeriod,Amountmonth,AmountYear,IncomeAuto,AmountMoney) " & " VALUES(?,?,?,?,?,?) "
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.sqlParameter_Value("@p1", "NM", dr("Personid"))
                        cExecute.sqlParameter_Value("@p2", "NV", mgPeriod)
                        cExecute.sqlParameter_Value("@p3", "NV", mgMonth)
                        cExecute.sqlParameter_Value("@p4", "NV", Me.ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", dr2("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "DO", Format(dr("BackPay"), CkDigi))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    End If
                Next
            End If

        Next
        ' Repeats the incomes pass for the checked rows of "Dec", with the same existence check
        ' and the same add or clear choice, keyed by IncomeAuto.
        For Each dr2 In Me.ds_Table.Tables("Dec").Rows
            If dr2("ck") = True Then
                For Each dr In Me.ds_Table.Tables("Person").Rows

                    Try
                        Me.ds_Table.Tables("ck").Clear()
                        Reset()
                    Catch ex As Exception
                    End Try
                    sqlStr = "select PersonID From PRT_Amount Where AmountPeriod='" & SqlText(mgPeriod) & "'  and AmountMonth='" & SqlText(mgMonth) & "' and AmountYear='" & Me.ccmYear1.Value.Year & "' and IncomeAuto='" & SqlText(CStr(dr2("IncomeAuto"))) & "' and personID=" & dr("PersonID")
                    da_Table.GetDataset(ds_Table, sqlStr, "ck", False)
                    ' Existing records are updated and missing ones inserted, exactly as in the
                    ' incomes pass.
                    If ds_Table.Tables("ck").Rows.Count > 0 Then
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()

                        If Me.ckTypeAdd.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=Amountmoney + ?   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=?"
                        End If

                        If Me.ckTypeClr.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=?   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=?"
                        End If

                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        ' The amount comes from the same BackPay column as in the incomes pass.
                        cExecute.sqlParameter_Value("@p1", "DO", Format(dr("BackPay"), CkDigi))
                        cExecute.sqlParameter_Value("@p2", "NV", mgPeriod)
                        cExecute.sqlParameter_Value("@p3", "NV", mgMonth)
                        cExecute.sqlParameter_Value("@p4", "NV", Me.ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", dr2("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "NM", dr("Personid"))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    Else
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        cmdsqlStr = " INSERT INTO PRT_AMount(PersonID,AmountPeriod,Amountmonth,AmountYear,IncomeAuto,AmountMoney) " & " VALUES(?,?,?,?,?,?) "
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        ' Parameter order follows the insert column list, with the person first
                        ' and the amount last.
                        cExecute.sqlParameter_Value("@p1", "NM", dr("Personid"))
                        cExecute.sqlParameter_Value("@p2", "NV", mgPeriod)
                        cExecute.sqlParameter_Value("@p3", "NV", mgMonth)
                        cExecute.sqlParameter_Value("@p4", "NV", Me.ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", dr2("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "DO", Format(dr("BackPay"), CkDigi))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        ' A separate commit per pair means a failure stops the loop without
                        ' undoing earlier writes.
                        cExecute.Commit()
                        cExecute = Nothing
                    End If
                Next
            End If

        Next
        ' Reached only after both passes finish without an exception.
        MessageBox.Show(TMsg.เสร็จเรียบร้อย)
    End Sub

End Class
