' Sends annual refund amounts into payroll. After a Yes answer, SaveRefund loads every person
' whose refund for the chosen refund year and month is above zero, then writes each person's
' refund into PRT_Amount for every ticked row of the Incom table and then of the Dec table. The
' write uses the payroll period, month and year picked on the form. The Person and ck tables of
' ds_Table hold the query results between steps, and the Incom and Dec tables must already be
' filled. The Wh and sqlStr strings are shared state that this method builds up.
Partial Public Class FrmSenTopayroll
    Inherits System.Windows.Forms.Form

    Private Sub SaveRefund()
        ' Answering No leaves before any query or write runs, so nothing changes.
        If MessageBox.Show(TMsg.คุณต้องการที่จะโอน & New_DaTA & " " & TMsg.ปี & " " & ccmYear1.Value.Year & " " & TMsg.ส่งระบบเงินเดือนใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        Try
            ' The empty Catch covers the case where the Person table does not exist yet: Tables
            ' returns Nothing, and calling Clear on it throws.
            ds_Table.Tables("Person").Clear()
            Reset()
        Catch ex As System.Exception
        End Try

        ' Val turns the period text into a number, and each case narrows the pay rows to one
        ' period flag. For example "3" adds Period3=1, while "6", an empty text or any other value
        ' gives Val 0 or an unmatched number, which falls to PeriodSP=1.
        Select Case Val(ccmPeriod1.Text & "")
            Case "1"
                Wh &= " and PRT_DataPay.Period1=1 "
            Case "2"
                Wh &= " and PRT_DataPay.Period2=1 "
            Case "3"
                Wh &= " and PRT_DataPay.Period3=1 "
            Case "4"
                Wh &= " and PRT_DataPay.Period4=1 "
            Case "5"
                Wh &= " and PRT_DataPay.Period5=1 "
            Case Else
                Wh &= " and PRT_DataPay.PeriodSP=1 "
        End Select

        ' Money_Refund is aliased as BackPay, which both write loops read as the amount to post.
        sqlStr = LoginTime.sqlPersonName & ", TAP_RefundAnnal.Money_Refund  as  BackPay  " & LoginTime.sqlForm & "  " & _
               "INNER JOIN  PRT_DataPay ON  PNT_Person.PersonID =  PRT_DataPay.PersonID  " & _
               "  INNER JOIN PNM_Level ON  PNT_Person.LevelID =  PNM_Level.LevelID    "
        ' The refund is matched on ccmYear and mccMonth, and only Period_ 1 rows with Money_Refund
        ' above zero qualify, so people with no refund drop out of Person through the inner join.
        sqlStr += " INNER JOIN  TAP_RefundAnnal " & _
               " ON (PNT_Person.PersonID =  TAP_RefundAnnal.PersonID and  TAP_RefundAnnal.Year_ ='" & ccmYear.Value.Year & "' and  TAP_RefundAnnal.Month_='" & SqlText(mccMonth.Value) & "'   and  TAP_RefundAnnal.Period_=1 and TAP_RefundAnnal.Money_Refund >0 )" & _
              LoginTime.L_Wh & " " & " " & Wh & " Order by PNT_Person.PersonCode"

        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)

        ' The target period and month are left-padded to two characters, so period "1" becomes
        ' "01" and month 3 becomes "03". These values must match the way rows are stored in
        ' PRT_Amount for the lookup to find them.
        Dim Stmonth As String = ccmPeriod1.Text.PadLeft(2, "0")
        Dim Stmonth1 As String = CStr(mccMonth1.Value)
        Stmonth1 = Stmonth1.PadLeft(2, "0")


        ' Outer loop over income rows; only rows with ck ticked are posted, each to every person
        ' loaded above.
        For Each Rowclr As DataRow In ds_Table.Tables("Incom").Rows
            If Rowclr("ck") = True Then
                For Each row As DataRow In ds_Table.Tables("Person").Rows

                    Try
                        ds_Table.Tables("ck").Clear()
                        Reset()
                    Catch ex As System.Exception
                    End Try
                    ' This is a lookup on the full key of period, month, year, IncomeAuto and
                    ' person. A hit leads to an update and a miss leads to an insert, so each key
                    ' ends up with one row.
                    sqlStr = "select PersonID From PRT_Amount Where AmountPeriod='" & SqlText(Stmonth) & "'  and AmountMonth='" & SqlText(Stmonth1) & "' and AmountYear='" & ccmYear1.Value.Year & "' and IncomeAuto='" & SqlText(Rowclr("IncomeAuto")) & "' and personID=" & row("PersonID")
                    da_Table.GetDataset(ds_Table, sqlStr, "ck", False)
                    If ds_Table.Tables("ck").Rows.Count > 0 Then
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        ' With Add ticked, the refund is added to the stored amount; with Clr
                        ' ticked, it replaces it. For example, a stored 500 and a BackPay of 120
                        ' give 620 under Add and 120 under Clr.
                        If ckTypeAdd.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=Amountmoney + ?   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=? "
                        End If
                        If ckTypeClr.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=?   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=? "
                        End If
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        ' The ? placeholders are positional, so the calls must follow placeholder
                        ' order: the amount first, then the five WHERE keys.
                        cExecute.sqlParameter_Value("@p1", "DO", Format(row("BackPay"), CkDigi))
                        cExecute.sqlParameter_Value("@p2", "NV", Stmonth)
                        cExecute.sqlParameter_Value("@p3", "NV", Stmonth1)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", Rowclr("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "NM", row("PersonID"))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        ' Each person's write is committed on its own before the next person is
                        ' checked.
                        cExecute.Commit()
                        cExecute = Nothing
                    Else

                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        cmdsqlStr = " INSERT INTO PRT_AMount(PersonID,AmountPeriod,Amountmonth,AmountYear,IncomeAuto,AmountMoney) " & _
                        " VALUES(?,?,?,?,?,?) "
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        ' In the insert, PersonID comes first and the amount comes last, which
                        ' matches the column list rather than the update's order.
                        cExecute.sqlParameter_Value("@p1", "NM", row("Personid"))
                        cExecute.sqlParameter_Value("@p2", "NV", Stmonth)
                        cExecute.sqlParameter_Value("@p3", "NV", Stmonth1)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", Rowclr("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "DO", Format(row("BackPay"), CkDigi))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    End If
                Next
            End If

        Next

        ' This repeats the income loop for ticked deduction rows, using the same person set and
        ' the same BackPay amount.
        For Each Rowdec As DataRow In ds_Table.Tables("Dec").Rows
            If Rowdec("ck") = True Then
                For Each row As DataRow In ds_Table.Tables("Person").Rows

                    Try
                        ds_Table.Tables("ck").Clear()
                        Reset()
                    Catch ex As System.Exception
                    End Try
                    ' The IncomeAuto of the deduction row is part of the key, so a deduction and
                    ' an income line never share a PRT_Amount row.
                    sqlStr = "select PersonID From PRT_Amount Where AmountPeriod='" & SqlText(Stmonth) & "'  and AmountMonth='" & SqlText(Stmonth1) & "' and AmountYear='" & ccmYear1.Value.Year & "' and IncomeAuto='" & SqlText(Rowdec("IncomeAuto")) & "' and personID=" & row("PersonID")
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
                        cExecute.sqlParameter_Value("@p1", "DO", Format(row("BackPay"), CkDigi))
                        cExecute.sqlParameter_Value("@p2", "NV", Stmonth)
                        cExecute.sqlParameter_Value("@p3", "NV", Stmonth1)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", Rowdec("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "NM", row("PersonID"))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    Else

                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        cmdsqlStr = " INSERT INTO PRT_AMount(PersonID,AmountPeriod,Amountmonth,AmountYear,IncomeAuto,AmountMoney) " & _
                        " VALUES(?,?,?,?,?,?) "
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.sqlParameter_Value("@p1", "NM", row("Personid"))
                        cExecute.sqlParameter_Value("@p2", "NV", Stmonth)
                        cExecute.sqlParameter_Value("@p3", "NV", Stmonth1)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", Rowdec("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "DO", Format(row("BackPay"), CkDigi))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    End If
                Next
            End If

        Next
        ' ckTr is set only after both loops finish without an exception.
        ckTr = True
        MessageBox.Show(TMsg.เสร็จเรียบร้อย)



    End Sub


End Class
