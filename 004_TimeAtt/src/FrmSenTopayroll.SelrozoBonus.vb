' Transfers per-person bonus amounts from TAP_BonusSelrozo into the PRT_Amount payroll table for
' the selected month, period and year. It first fills the "Person" table with every employee who
' has a positive bonus, each exposed as a BackPay column. It then walks the checked rows of the
' "Incom" and "Dec" tables and writes that BackPay for every person under each checked IncomeAuto.
' An existing PRT_Amount row is updated, and a missing one is inserted. The method relies on
' ds_Table, da_Table, Wh, CkDigi and the form's month, period and year controls already being set
' up on the form.
Imports System.Data.OleDb
Imports Utility

Partial Public Class FrmSenTopayroll
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole transfer after a Yes/No confirmation, writing one PRT_Amount row per checked
    ''' item and qualifying person.
    ''' </summary>
    Private Sub _BonusSelrozo()

        ' Answering No leaves the method before any table or query is touched.
        If MessageBox.Show(TMsg.คุณต้องการที่จะโอน & " เงินโบนัส   " & TMsg.เดือน & " " & mccMonth1.Text & "  " & TMsg.งวด & "  " & ccmPeriod1.Text & "  " & TMsg.ปี & " " & ccmYear1.Value.Year & " " & TMsg.ส่งระบบเงินเดือนใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        ' Empties "Person" so rows from an earlier run are not mixed in; any exception here is
        ' ignored so a first run can continue.
        Try
            ds_Table.Tables("Person").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try

        ' Period values 1 to 5 narrow the people to those whose matching PRT_DataPay.PeriodN flag
        ' is 1; any other value adds no period filter. The clause is appended to Wh rather than
        ' replacing it.
        If ccmPeriod1.Text = "1" Then Wh &= " and PRT_DataPay.Period1=1 "
        If ccmPeriod1.Text = "2" Then Wh &= " and PRT_DataPay.Period2=1 "
        If ccmPeriod1.Text = "3" Then Wh &= " and PRT_DataPay.Period3=1 "
        If ccmPeriod1.Text = "4" Then Wh &= " and PRT_DataPay.Period4=1 "
        If ccmPeriod1.Text = "5" Then Wh &= " and PRT_DataPay.Period5=1 "
        ' Bonus is aliased as BackPay, and both write loops read that column. The inner joins keep
        ' only people who have PRT_DataPay rows and a TAP_BonusSelrozo bonus above zero. The bonus
        ' is looked up by ccmYear, mccMonth and ccmPeriod, while the rows written below use
        ' ccmYear1, mccMonth1 and ccmPeriod1.
        sqlStr = M_Declared.LoginTime.sqlPersonName & ",Bonus as  BackPay  " & M_Declared.LoginTime.sqlForm & "  INNER JOIN  PRT_DataPay ON  PNT_Person.PersonID =  PRT_DataPay.PersonID  "
        sqlStr += " INNER JOIN  TAP_BonusSelrozo  ON (PNT_Person.PersonID =  TAP_BonusSelrozo.PersonID and TAP_BonusSelrozo.Year_ ='" & ccmYear.Value.Year & "' and  TAP_BonusSelrozo.Month_='" & SqlText(Convert.ToString(mccMonth.Value)) & "' And TAP_BonusSelrozo.Period_ = '" & SqlText(ccmPeriod.Text) & "'  and TAP_BonusSelrozo.Bonus >0     )" & M_Declared.LoginTime.L_Wh & " " & " " & Wh & " Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Person")

        Dim emp_Period As String, emp_Month As String
        ' Period and month are stored as two-digit text, so period "1" becomes "01" and month 3
        ' becomes "03". The existence check and the insert must both use this same padded form to
        ' find each other's rows.
        emp_Period = ccmPeriod1.Text.PadLeft(2, "0"c)
        emp_Month = mccMonth1.Value
        emp_Month = emp_Month.PadLeft(2, "0"c)
        ' These quoted copies serve only the concatenated SELECT and UPDATE text. The INSERT
        ' passes the unquoted emp_Period and emp_Month as parameters instead.
        Dim q_Period As String = SqlText(emp_Period)
        Dim q_Month As String = SqlText(emp_Month)


        ' Only income items whose ck column is True receive the bonus. Every person in "Person" is
        ' written once for each such item.
        For Each drow1 As DataRow In ds_Table.Tables("Incom").Rows

            If drow1.Item("ck") = True Then
                For Each drow2 As DataRow In ds_Table.Tables("Person").Rows
                    Try
                        ds_Table.Tables("ck").Clear()

                        FileSystem.Reset()
                    Catch ex As Exception
                    End Try

                    ' A PRT_Amount row is identified by period, month, year, IncomeAuto and
                    ' person. Any hit means update; no hit means insert.
                    sqlStr = "select PersonID From PRT_Amount Where AmountPeriod='" & q_Period & "'  and " & "AmountMonth='" & q_Month & "' and AmountYear='" & ccmYear1.Value.Year & "' and IncomeAuto='" & drow1.Item("IncomeAuto") & "' and personID=" & drow2("PersonID")
                    da_Table.GetDataset(ds_Table, sqlStr, "ck")
                    If ds_Table.Tables("ck").Rows.Count > 0 Then
                        ' Each write opens its own connExecute and commits immediately, so rows
                        ' already written stay committed if a later person fails.
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        ' With ckTypeAdd the bonus is added to the stored amount, so 1000 plus a
                        ' bonus of 500 gives 1500. With ckTypeClr the stored amount is replaced,
                        ' giving 500.
                        If ckTypeAdd.Checked = True Then


                            cmdsqlStr = " Update PRT_AMount set Amountmoney=Amountmoney +" & Format(drow2("BackPay"), CkDigi) & "   Where AmountPeriod='" & q_Period & "' and AmountMonth='" & q_Month & "' and AmountYear='" & ccmYear1.Value.Year & "' and IncomeAuto='" & drow1.Item("IncomeAuto") & "' and personID=" & drow2("PersonID")
                        End If
                        If ckTypeClr.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=" & Format(drow2("BackPay"), CkDigi) & "   Where AmountPeriod='" & q_Period & "' and AmountMonth='" & q_Month & "' and AmountYear='" & ccmYear1.Value.Year & "' and IncomeAuto='" & drow1.Item("IncomeAuto") & "' and personID=" & drow2("PersonID")
                        End If
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    Else
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        ' OleDb binds "?" placeholders by position, so the six parameters below
                        ' must be added in the column order of this list.
                        cmdsqlStr = " INSERT INTO PRT_AMount(PersonID,AmountPeriod,Amountmonth,AmountYear,IncomeAuto,AmountMoney)  VALUES(?,?,?,?,?,?) "
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.sqlParameter_Value("@p1", "NM", drow2("Personid"))
                        cExecute.sqlParameter_Value("@p2", "NV", emp_Period)
                        cExecute.sqlParameter_Value("@p3", "NV", emp_Month)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", drow1.Item("IncomeAuto"))
                        ' The amount is formatted with CkDigi, the same format the UPDATE branch
                        ' uses, so both paths store the same rounding.
                        cExecute.sqlParameter_Value("@p6", "DO", Format(drow2("BackPay"), CkDigi))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    End If
                Next

            End If
        Next
        ' Repeats the income pass for checked "Dec" rows, writing the same BackPay amount under
        ' each checked deduction's IncomeAuto.
        For Each drow1 As DataRow In ds_Table.Tables("Dec").Rows

            If drow1.Item("ck") = True Then
                For Each drow2 As DataRow In ds_Table.Tables("Person").Rows
                    Try
                        ds_Table.Tables("ck").Clear()

                        FileSystem.Reset()
                    Catch ex As Exception
                    End Try

                    sqlStr = "select PersonID From PRT_Amount Where AmountPeriod='" & q_Period & "'  and " & "AmountMonth='" & q_Month & "' and AmountYear='" & ccmYear1.Value.Year & "' and IncomeAuto='" & drow1.Item("IncomeAuto") & "' and personID=" & drow2("PersonID")
                    da_Table.GetDataset(ds_Table, sqlStr, "ck")
                    If ds_Table.Tables("ck").Rows.Count > 0 Then
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        If ckTypeAdd.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=Amountmoney +" & Format(drow2("BackPay"), CkDigi) & "   Where AmountPeriod='" & q_Period & "' and AmountMonth='" & q_Month & "' and AmountYear='" & ccmYear1.Value.Year & "'and IncomeAuto='" & drow1.Item("IncomeAuto") & "' and personID=" & drow2("PersonID")
                        End If
                        If ckTypeClr.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=" & Format(drow2("BackPay"), CkDigi) & "   Where AmountPeriod='" & q_Period & "' and AmountMonth='" & q_Month & "' and AmountYear='" & ccmYear1.Value.Year & "'and IncomeAuto='" & drow1.Item("IncomeAuto") & "' and personID=" & drow2("PersonID")
                        End If

                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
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
                        cExecute.sqlParameter_Value("@p1", "NM", drow2("Personid"))
                        cExecute.sqlParameter_Value("@p2", "NV", emp_Period)
                        cExecute.sqlParameter_Value("@p3", "NV", emp_Month)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", drow1.Item("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "DO", Format(drow2("BackPay"), CkDigi))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    End If
                Next

            End If
        Next
        ' Shown once, after both passes finish.
        MessageBox.Show(TMsg.เสร็จเรียบร้อย)

    End Sub

End Class
