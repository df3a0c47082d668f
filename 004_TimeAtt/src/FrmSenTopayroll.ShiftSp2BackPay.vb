' Copies back-pay amounts from the Tmp_Sp2 table into PRT_Amount as payroll income or deduction
' entries for one target period, month and year. _Shift_Sp2 first asks for confirmation. It then
' loads into the "Person" table every person with a positive Tmp_Sp2 amount for the source period,
' together with that amount as BackPay. Next it walks the checked rows of the "Incom" table and
' then those of the "Dec" table, and for each person updates the matching PRT_Amount row or
' inserts one. Each write runs and commits in its own transaction, so rows written before an
' exception stay in the database.
Partial Public Class FrmSenTopayroll
    Inherits System.Windows.Forms.Form

    Private Sub _Shift_Sp2()
        ' Answering No returns before any table is cleared or any filter is changed.
        If MessageBox.Show(TMsg.คุณต้องการที่จะโอน & New_DaTA & " " & TMsg.เดือน & " " & mccMonth1.Text & "  " & TMsg.งวด & "  " & ccmPeriod1.Text & "  " & TMsg.ปี & " " & ccmYear1.Value.Year & " " & TMsg.ส่งระบบเงินเดือนใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        Try
            ' Emptying "Person" stops rows from an earlier run being transferred again. The empty
            ' Catch lets the method go on when the clear fails, for example if the table does not
            ' exist yet.
            ds_Table.Tables("Person").Clear()
            Reset()
        Catch ex As Exception
        End Try
        ' Only the texts "1" to "5" add a period condition, and any other text leaves Wh as it is.
        ' Wh is appended to here and never reset in this method, so it keeps whatever conditions
        ' it already held.
        If ccmPeriod1.Text = "1" Then Wh = Wh & " and PRT_DataPay.Period1=1 "
        If ccmPeriod1.Text = "2" Then Wh = Wh & " and PRT_DataPay.Period2=1 "
        If ccmPeriod1.Text = "3" Then Wh = Wh & " and PRT_DataPay.Period3=1 "
        If ccmPeriod1.Text = "4" Then Wh = Wh & " and PRT_DataPay.Period4=1 "
        If ccmPeriod1.Text = "5" Then Wh = Wh & " and PRT_DataPay.Period5=1 "
        ' The Tmp_Sp2 year and month come from ccmYear and mccMonth, while the PRT_Amount target
        ' below uses ccmYear1 and mccMonth1. The period comes from ccmPeriod1 in both. Only rows
        ' with Money_ > 0 are read, and that amount is exposed as the BackPay column.
        sqlStr = LoginTime.sqlPersonName & ",Money_  as  BackPay  " & _
          LoginTime.sqlForm & "  INNER JOIN  PRT_DataPay ON  PNT_Person.PersonID =  PRT_DataPay.PersonID  " & _
          " INNER JOIN  Tmp_Sp2  ON (PNT_Person.PersonID =  Tmp_Sp2.PersonID and  Tmp_Sp2.Y ='" & ccmYear.Value.Year & "' and  Tmp_Sp2.M='" & Convert.ToString(mccMonth.Value).Replace("'", "''") & "' And Tmp_Sp2.P = '" & ccmPeriod1.Text.Replace("'", "''") & "'  and Tmp_Sp2.Money_ >0     )" & LoginTime.L_Wh & " " & " " & Wh & " Order by PNT_Person.PersonCode"

        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)
        ' Period and month are stored as two characters: period "1" becomes "01" and month 3
        ' becomes "03". Both the existence check and the writes use these padded values.
        Dim Period As String = ccmPeriod1.Text.PadLeft(2, "0")
        Dim Month As String = mccMonth1.Value
        Month = Month.PadLeft(2, "0")
        ' Every person is written once for each "Incom" row whose ck column is True, under that
        ' row's IncomeAuto code.
        For Each dr_ck As DataRow In ds_Table.Tables("Incom").Rows
            If dr_ck("ck") = True Then
                For Each dr_P As DataRow In ds_Table.Tables("Person").Rows
                    Try
                        ' "ck" is cleared before each lookup so that Rows.Count reflects only the
                        ' current person and item.
                        ds_Table.Tables("ck").Clear()
                        Reset()
                    Catch ex As Exception
                    End Try
                    sqlStr = "select PersonID From PRT_Amount Where AmountPeriod='" & Period.Replace("'", "''") & "'  and AmountMonth='" & Month.Replace("'", "''") & "' and AmountYear='" & ccmYear1.Value.Year & "' and IncomeAuto='" & Convert.ToString(dr_ck("IncomeAuto")).Replace("'", "''") & "' and personID=" & dr_P("PersonID")
                    da_Table.GetDataset(ds_Table, sqlStr, "ck", False)
                    ' A PRT_Amount row is identified by period, month, year, IncomeAuto and
                    ' PersonID. If a matching row exists it is updated, and otherwise a new row is
                    ' inserted.
                    If ds_Table.Tables("ck").Rows.Count > 0 Then
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        ' In add mode an existing 1000 with a BackPay of 250 becomes 1250. In
                        ' clear mode it becomes exactly 250. If both boxes are checked, the clear
                        ' statement is assigned last and is the one executed.
                        If ckTypeAdd.Checked Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=Amountmoney +" & Format(dr_P("BackPay"), CkDigi) & "   Where AmountPeriod='" & Period.Replace("'", "''") & "' and AmountMonth='" & Month.Replace("'", "''") & "' and AmountYear='" & ccmYear1.Value.Year & "' and IncomeAuto='" & Convert.ToString(dr_ck("IncomeAuto")).Replace("'", "''") & "' and personID=" & dr_P("PersonID")
                        End If
                        If ckTypeClr.Checked Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=" & Format(dr_P("BackPay"), CkDigi) & "   Where AmountPeriod='" & Period.Replace("'", "''") & "' and AmountMonth='" & Month.Replace("'", "''") & "' and AmountYear='" & ccmYear1.Value.Year & "' and IncomeAuto='" & Convert.ToString(dr_ck("IncomeAuto")).Replace("'", "''") & "' and personID=" & dr_P("PersonID")
                        End If
                        ' The statement text must be set before cmdConnection and Transaction, and
                        ' the work is committed immediately, once per person.
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    Else
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        ' The placeholders are positional "?" markers, so the sqlParameter_Value
                        ' calls below must follow the column order. The "@p" names do not decide
                        ' the binding.
                        cmdsqlStr = " INSERT INTO PRT_AMount(PersonID,AmountPeriod,Amountmonth,AmountYear,IncomeAuto,AmountMoney) " & _
                                      " VALUES(?,?,?,?,?,?) "
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.sqlParameter_Value("@p1", "NM", dr_P("Personid"))
                        cExecute.sqlParameter_Value("@p2", "NV", Period)
                        cExecute.sqlParameter_Value("@p3", "NV", Month)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", dr_ck("IncomeAuto"))
                        ' The amount is formatted with the CkDigi pattern before binding, which is
                        ' the same formatting the UPDATE statements use.
                        cExecute.sqlParameter_Value("@p6", "DO", Format(dr_P("BackPay"), CkDigi))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    End If
                Next
            End If
        Next
        ' This loop repeats the same per-person update-or-insert logic for the checked rows of the
        ' "Dec" table, keyed by their own IncomeAuto codes.
        For Each dr_ck As DataRow In ds_Table.Tables("Dec").Rows
            If dr_ck("ck") = True Then
                For Each dr_P As DataRow In ds_Table.Tables("Person").Rows
                    Try
                        ds_Table.Tables("ck").Clear()
                        Reset()
                    Catch ex As Exception
                    End Try
                    ' The lookup uses the same padded period and month and the ccmYear1 year as
                    ' the "Incom" loop.
                    sqlStr = "select PersonID From PRT_Amount Where AmountPeriod='" & Period.Replace("'", "''") & "'  and AmountMonth='" & Month.Replace("'", "''") & "' and AmountYear='" & ccmYear1.Value.Year & "' and IncomeAuto='" & Convert.ToString(dr_ck("IncomeAuto")).Replace("'", "''") & "' and personID=" & dr_P("PersonID")
                    da_Table.GetDataset(ds_Table, sqlStr, "ck", False)
                    If ds_Table.Tables("ck").Rows.Count > 0 Then
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        If ckTypeAdd.Checked Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=Amountmoney +" & Format(dr_P("BackPay"), CkDigi) & "   Where AmountPeriod='" & Period.Replace("'", "''") & "' and AmountMonth='" & Month.Replace("'", "''") & "' and AmountYear='" & ccmYear1.Value.Year & "'and IncomeAuto='" & Convert.ToString(dr_ck("IncomeAuto")).Replace("'", "''") & "' and personID=" & dr_P("PersonID")
                        End If
                        If ckTypeClr.Checked Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=" & Format(dr_P("BackPay"), CkDigi) & "   Where AmountPeriod='" & Period.Replace("'", "''") & "' and AmountMonth='" & Month.Replace("'", "''") & "' and AmountYear='" & ccmYear1.Value.Year & "'and IncomeAuto='" & Convert.ToString(dr_ck("IncomeAuto")).Replace("'", "''") & "' and personID=" & dr_P("PersonID")
                        End If
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    Else
                        ' Inserting happens only when no row exists yet, so a second run updates
                        ' instead of duplicating.
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        cmdsqlStr = " INSERT INTO PRT_AMount(PersonID,AmountPeriod,Amountmonth,AmountYear,IncomeAuto,AmountMoney) " & _
                                      " VALUES(?,?,?,?,?,?) "
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.sqlParameter_Value("@p1", "NM", dr_P("Personid"))
                        cExecute.sqlParameter_Value("@p2", "NV", Period)
                        cExecute.sqlParameter_Value("@p3", "NV", Month)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", dr_ck("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "DO", Format(dr_P("BackPay"), CkDigi))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    End If
                Next
            End If
        Next
        ' The message appears only after both loops finish without an exception.
        MessageBox.Show(TMsg.เสร็จเรียบร้อย)
    End Sub
End Class
