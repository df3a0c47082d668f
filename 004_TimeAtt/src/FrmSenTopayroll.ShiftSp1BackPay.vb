' Copies back-pay amounts from Tmp_Sp1 into PRT_Amount for the period, month and year chosen on
' the form. After a Yes/No confirmation, it loads the matching people into the Person table of
' ds_Table, with Money_ renamed to BackPay. It then pairs every ticked row of the Incom table and
' every ticked row of the Dec table with each loaded person. For each pair it either updates the
' existing PRT_Amount row or inserts a new one. Each write runs in its own connExecute
' transaction, and the shared Wh filter plus the ckTypeAdd/ckTypeClr choice steer the result.
Imports TimeAtt.ModulClass
Partial Public Class FrmSenTopayroll
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on the UI thread from start to end; a person receives the same BackPay figure under
    ''' every ticked income and deduction code.
    ''' </summary>
    Private Sub _Shift_Sp1()
        Dim rowPerson, rowInco, rowDeduct As DataRow
        ' Answering No leaves the database untouched; the prompt shows the month and period text
        ' and the year of ccmYear1, which is where the amounts are written.
        If MessageBox.Show(TMsg.คุณต้องการที่จะโอน & New_DaTA & " " & TMsg.เดือน & " " & Me.mccMonth1.Text & "  " & TMsg.งวด & "  " & Me.ccmPeriod1.Text & "  " & TMsg.ปี & " " & Me.ccmYear1.Value.Year & " " & TMsg.ส่งระบบเงินเดือนใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Return
        ' Clearing Person keeps rows from an earlier run out of the new load; any error here is
        ' swallowed so the query below still runs.
        Try
            ds_Table.Tables("Person").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try

        ' Each period 1 to 5 appends a filter on the matching PRT_DataPay flag, so a period of "2"
        ' adds " and PRT_DataPay.Period2=1 "; any other text adds no period filter.
        If Me.ccmPeriod1.Text = "1" Then
            Wh += " and PRT_DataPay.Period1=1 "
        End If
        If Me.ccmPeriod1.Text = "2" Then
            Wh += " and PRT_DataPay.Period2=1 "
        End If
        If Me.ccmPeriod1.Text = "3" Then
            Wh += " and PRT_DataPay.Period3=1 "
        End If
        If Me.ccmPeriod1.Text = "4" Then
            Wh += " and PRT_DataPay.Period4=1 "
        End If
        If Me.ccmPeriod1.Text = "5" Then
            Wh += " and PRT_DataPay.Period5=1 "
        End If

        ' The inner join with Tmp_Sp1 keeps only rows with Money_ above zero for the year of
        ' ccmYear, month of mccMonth and the period text; L_Wh and Wh narrow the people further.
        sqlStr = M_Declared.LoginTime.sqlPersonName & ",Money_  as  BackPay  " & M_Declared.LoginTime.sqlForm & "  INNER JOIN  PRT_DataPay ON  PNT_Person.PersonID =  PRT_DataPay.PersonID  "
        sqlStr += " INNER JOIN  Tmp_Sp1  ON (PNT_Person.PersonID =  Tmp_Sp1.PersonID and  Tmp_Sp1.Y ='" & Me.ccmYear.Value.Year & "' and  Tmp_Sp1.M='" & Me.mccMonth.Value & "' And Tmp_Sp1.P = '" & SqlText(Me.ccmPeriod1.Text) & "'  and Tmp_Sp1.Money_ >0     )" & M_Declared.LoginTime.L_Wh & " " & " " & Wh & " Order by PNT_Person.PersonCode"

        ' Fills the Person table that both loops below walk for every ticked code.
        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)


        ' Period and month are padded to two characters so the lookup, update and insert all use
        ' one form, e.g. period "3" becomes "03" and month 7 becomes "07".
        Dim Str_PeriodT As String = ccmPeriod1.Text.PadLeft(2, "0")

        Dim Str_MonthT As String = mccMonth1.Value
        Str_MonthT = Str_MonthT.PadLeft(2, "0")
        ' Only income rows whose ck column is True are transferred.
        For Each rowInco In ds_Table.Tables("Incom").Rows
            If rowInco("ck") = True Then
                For Each rowPerson In ds_Table.Tables("Person").Rows
                    Try
                        ' ck is a scratch table for the existence check; without clearing it, a
                        ' row left from the previous person would keep Count above zero and
                        ' wrongly pick the update branch.
                        ds_Table.Tables("ck").Clear()
                        FileSystem.Reset()
                    Catch ex As Exception

                    End Try

                    ' A found row means this person already has an amount for this code and date,
                    ' so it is updated; none found leads to an insert.
                    sqlStr = "select PersonID From PRT_Amount Where AmountPeriod='" & SqlText(Str_PeriodT) & "'  and AmountMonth='" & SqlText(Str_MonthT) & "' and AmountYear='" & Me.ccmYear1.Value.Year & "' and IncomeAuto='" & rowInco("IncomeAuto") & "' and personID=" & rowPerson("PersonID") & ""
                    da_Table.GetDataset(ds_Table, sqlStr, "ck", False)
                    If ds_Table.Tables("ck").Rows.Count > 0 Then
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        ' ckTypeAdd adds BackPay to the stored amount (1000 stored plus 250 gives
                        ' 1250); ckTypeClr replaces it (giving 250).
                        If ckTypeAdd.Checked Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=Amountmoney + ?   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=? "
                        End If
                        If ckTypeClr.Checked Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=?   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=? "
                        End If

                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        ' Placeholders are positional, so the bind order must match the statement:
                        ' the amount first, then period, month, year, income code and person.
                        ' BackPay is formatted with CkDigi before it is bound.
                        cExecute.sqlParameter_Value("@p1", "DO", Format(rowPerson("BackPay"), CkDigi))
                        cExecute.sqlParameter_Value("@p2", "NV", Str_PeriodT)
                        cExecute.sqlParameter_Value("@p3", "NV", Str_MonthT)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", rowInco("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "NM", rowPerson("PersonID"))
                        ' After the transaction is attached, the statement runs and is committed;
                        ' releasing the object lets the next pair start with a fresh connExecute.
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    Else
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()

                        ' The insert lists PersonID first and the amount last, so its bind order
                        ' is the reverse of the update's.
                        cmdsqlStr = " INSERT INTO PRT_AMount(PersonID,AmountPeriod,Amountmonth,AmountYear,IncomeAuto,AmountMoney) " & " VALUES(?,?,?,?,?,?) "
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.sqlParameter_Value("@p1", "NM", rowPerson("Personid"))
                        cExecute.sqlParameter_Value("@p2", "NV", Str_PeriodT)

                        cExecute.sqlParameter_Value("@p3", "NV", Str_MonthT)
                        cExecute.sqlParameter_Value("@p4", "NV", Me.ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", rowInco("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "DO", Format(rowPerson("BackPay"), CkDigi))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    End If
                Next
            End If
        Next

        ' Ticked deduction codes from Dec are written exactly like income codes, keyed by
        ' IncomeAuto in the same table and with the same positive BackPay value.
        For Each rowDeduct In ds_Table.Tables("Dec").Rows
            If rowDeduct("ck") = True Then
                For Each rowPerson In ds_Table.Tables("Person").Rows
                    Try
                        ds_Table.Tables("ck").Clear()
                        FileSystem.Reset()
                    Catch ex As Exception
                    End Try

                    ' The same existence check as for income, keyed by the deduction's IncomeAuto.
                    sqlStr = "select PersonID From PRT_Amount Where AmountPeriod='" & SqlText(Str_PeriodT) & "'  and AmountMonth='" & SqlText(Str_MonthT) & "' and AmountYear='" & Me.ccmYear1.Value.Year & "' and IncomeAuto='" & rowDeduct("IncomeAuto") & "' and personID=" & rowPerson("PersonID") & ""
                    da_Table.GetDataset(ds_Table, sqlStr, "ck", False)
                    If ds_Table.Tables("ck").Rows.Count > 0 Then
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        ' The add-or-replace choice matches the income branch.
                        If ckTypeAdd.Checked Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=Amountmoney + ?   Where AmountPeriod=? and AmountMonth=? and AmountYear=? " _
                                      & "and IncomeAuto=? and personID=? "
                        End If
                        If ckTypeClr.Checked Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=?   Where AmountPeriod=? and AmountMonth=? and AmountYear=? " _
                                    & "and IncomeAuto=? and personID=? "
                        End If

                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.sqlParameter_Value("@p1", "DO", Format(rowPerson("BackPay"), CkDigi))
                        cExecute.sqlParameter_Value("@p2", "NV", Str_PeriodT)
                        cExecute.sqlParameter_Value("@p3", "NV", Str_MonthT)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", rowDeduct("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "NM", rowPerson("PersonID"))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    Else
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()

                        cmdsqlStr = " INSERT INTO PRT_AMount(PersonID,AmountPeriod,Amountmonth,AmountYear,IncomeAuto,AmountMoney) " _
                                    & " VALUES(?,?,?,?,?,?) "
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        ' PersonID is bound first and the amount last, matching the column list of
                        ' the insert.
                        cExecute.sqlParameter_Value("@p1", "NM", rowPerson("Personid"))
                        cExecute.sqlParameter_Value("@p2", "NV", Str_PeriodT)

                        cExecute.sqlParameter_Value("@p3", "NV", Str_MonthT)
                        cExecute.sqlParameter_Value("@p4", "NV", Me.ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", rowDeduct("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "DO", Format(rowPerson("BackPay"), CkDigi))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    End If
                Next
            End If
        Next
        ' Reached only when every write succeeded; an exception from any write leaves the method
        ' before this message.
        MessageBox.Show(TMsg.เสร็จเรียบร้อย)
    End Sub

End Class
