' Copies profit-sharing amounts into payroll amount records and saves five form values to a text
' file. SendData asks for confirmation, then loads every person who has a positive profit-sharing
' amount for the source year, month and period and who is flagged for the chosen payroll period.
' For each ticked row of the "Incom" and "Dec" tables, it writes each person's amount into
' PRT_AMount for the target year, month and period, updating an existing row or inserting a new
' one. It builds its queries in the form-level fields Wh, sqlStr and cmdsqlStr, and sets ckTr at
' the end. Savetxt rewrites tmp1.txt with five values, one per line.
Imports System.IO

Partial Public Class FrmSenTopayroll
    Inherits System.Windows.Forms.Form

    Private Sub SendData()
        ' Answering No returns before any table is cleared or any row is written.
        If MessageBox.Show(TMsg.คุณต้องการที่จะโอน + New_DaTA & " " + TMsg.ปี & " " & ccmYear1.Value.Year & " " & TMsg.ส่งระบบเงินเดือนใช่หรือไม่, TMsg.คำเตือน, _
                                                                              MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Return
        End If
        Try
            ' Clearing stops rows from an earlier run being merged with this run's rows. Any
            ' exception is ignored, so a missing table does not stop the transfer.
            ds_Table.Tables("Person").Clear()
            Reset()
        Catch ex As Exception
        End Try

        'และ ปี เดือน หอ งวด
        Select Case Val(ccmPeriod1.Text & "")
            Case 1
                Wh = Wh & " and PRT_DataPay.Period1=1 "
            Case 2
                Wh = Wh & " and PRT_DataPay.Period2=1 "
            Case 3
                Wh = Wh & " and PRT_DataPay.Period3=1 "
            Case 4
                Wh = Wh & " and PRT_DataPay.Period4=1 "
            Case 5
                Wh = Wh & " and PRT_DataPay.Period5=1 "
            ' Periods 1 to 5 filter on the matching Period flag column. Any other value, including
            ' empty text where Val gives 0, filters on PeriodSP.
            Case Else
                Wh = Wh & " and PRT_DataPay.PeriodSP=1 "
        End Select


        ' The source amounts come from ccmYear, mccMonth and ccmPeriod, while the target keys
        ' below use ccmYear1, mccMonth1 and ccmPeriod1. Money_ > 0 drops zero or negative amounts.
        ' Money_ is aliased as BackPay, the name both loops read.
        sqlStr = LoginTime.sqlPersonName + ", TAP_Profit_Sharing.Money_  as  BackPay  " + LoginTime.sqlForm + _
                                             "  INNER JOIN  PRT_DataPay ON  PNT_Person.PersonID =  PRT_DataPay.PersonID    INNER JOIN PNM_Level ON  PNT_Person.LevelID =  PNM_Level.LevelID    " + _
                                             (" INNER JOIN  TAP_Profit_Sharing  ON (PNT_Person.PersonID =  TAP_Profit_Sharing.PersonID and  TAP_Profit_Sharing.Profit_Year ='" & ccmYear.Value.Year & "' and  TAP_Profit_Sharing.Profit_Month='" & Replace(mccMonth.Value & "", "'", "''") & "'   and  TAP_Profit_Sharing.Profit_Period='" & Replace(ccmPeriod.Text, "'", "''") & "' and TAP_Profit_Sharing.Money_ >0 )" _
                                             & LoginTime.L_Wh & " " & " " & Wh & _
                                             " Order by PNT_Person.PersonCode")

        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)

        ' Period and month are padded to two characters so the stored keys have a fixed width, for
        ' example period "3" becomes "03" and month 7 becomes "07". Values already two characters
        ' long are unchanged.
        Dim iPeriod As String = ccmPeriod1.Text.PadLeft(2, "0"c)
        Dim iMonth As String = mccMonth1.Value
        iMonth = iMonth.PadLeft(2, "0"c)
        ' The quote-doubled copies go into literal SQL text. The unescaped iPeriod and iMonth are
        ' passed as insert parameters.
        Dim sqlPeriod As String = Replace(iPeriod, "'", "''")
        Dim sqlMonth As String = Replace(iMonth, "'", "''")
        ' Only rows with ck ticked are written. Each ticked income type receives every loaded
        ' person's BackPay.
        For Each s As DataRow In ds_Table.Tables("Incom").Rows
            If s("ck") = True Then
                Dim sqlIncome As String = Replace(s("IncomeAuto") & "", "'", "''")
                For Each c As DataRow In ds_Table.Tables("Person").Rows
                    Try
                        ' The ck table is cleared for each person so that Rows.Count reflects only
                        ' this person's lookup.
                        ds_Table.Tables("ck").Clear()
                        Reset()
                    Catch ex As Exception
                    End Try
                    ' This checks whether an amount row already exists for this person, income
                    ' type and target period, which decides between update and insert.
                    sqlStr = "select PersonID From PRT_Amount Where AmountPeriod='" + sqlPeriod & _
                                                   "'  and AmountMonth='" + sqlMonth + "' and AmountYear='" & ccmYear1.Value.Year & _
                                                   "' and IncomeAuto='" & sqlIncome & "' and personID=" & c("PersonID")
                    da_Table.GetDataset(ds_Table, sqlStr, "ck", False)
                    If ds_Table.Tables("ck").Rows.Count > 0 Then
                        ' Each person and type gets its own transaction, committed at once, so
                        ' rows written before a later exception stay written.
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        If ckTypeAdd.Checked = True Then
                            ' Add mode adds to the stored amount. For example, a stored 1000 plus
                            ' a BackPay of 250 gives 1250. The amount is formatted with CkDigi.
                            cmdsqlStr = " Update PRT_AMount" + " set Amountmoney=Amountmoney +" & Format(c("BackPay"), CkDigi) + _
                                              "   Where AmountPeriod='" + sqlPeriod & "' and AmountMonth='" + sqlMonth & "' and AmountYear='" & ccmYear1.Value.Year & "' and IncomeAuto='" & sqlIncome & "' and personID=" & c("PersonID")
                        End If
                        If ckTypeClr.Checked = True Then
                            ' Replace mode overwrites the stored amount, so 1000 becomes 250. If
                            ' both boxes are checked, this assignment runs last and wins.
                            cmdsqlStr = " Update PRT_AMount" + " set Amountmoney=" & Format(c("BackPay"), CkDigi) + _
                                              "   Where AmountPeriod='" + sqlPeriod & "' and AmountMonth='" + sqlMonth & "' and AmountYear='" & ccmYear1.Value.Year & "' and IncomeAuto='" & sqlIncome & "' and personID=" & c("PersonID")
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
                        ' The six parameters below are added in the same order as the column list,
                        ' which the positional ? placeholders depend on.
                        cmdsqlStr = " INSERT INTO PRT_AMount(PersonID,AmountPeriod,Amountmonth,AmountYear,IncomeAuto,AmountMoney) " & _
                                                     " VALUES(?,?,?,?,?,?) "
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.sqlParameter_Value("@p1", "NM", c("Personid"))
                        cExecute.sqlParameter_Value("@p2", "NV", iPeriod)
                        cExecute.sqlParameter_Value("@p3", "NV", iMonth)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", s("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "DO", Format(c("BackPay"), CkDigi))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    End If
                Next
            End If
        Next
        ' Ticked deduction types go through the same existence check, update and insert as income
        ' types, using the same BackPay value.
        For Each s As DataRow In ds_Table.Tables("Dec").Rows
            If s("ck") = True Then
                Dim sqlIncome As String = Replace(s("IncomeAuto") & "", "'", "''")
                For Each c As DataRow In ds_Table.Tables("Person").Rows
                    Try
                        ds_Table.Tables("ck").Clear()
                        Reset()
                    Catch ex As Exception
                    End Try
                    sqlStr = "select PersonID From PRT_Amount Where AmountPeriod='" + sqlPeriod & _
                                                   "'  and AmountMonth='" + sqlMonth + "' and AmountYear='" & ccmYear1.Value.Year & _
                                                   "' and IncomeAuto='" & sqlIncome & "' and personID=" & c("PersonID")
                    da_Table.GetDataset(ds_Table, sqlStr, "ck", False)
                    If ds_Table.Tables("ck").Rows.Count > 0 Then
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        If ckTypeAdd.Checked = True Then
                            ' The update is identical to the income branch, including the
                            ' add-versus-replace choice.
                            cmdsqlStr = " Update PRT_AMount" + " set Amountmoney=Amountmoney +" & Format(c("BackPay"), CkDigi) + _
                                              "   Where AmountPeriod='" + sqlPeriod & "' and AmountMonth='" + sqlMonth & "' and AmountYear='" & ccmYear1.Value.Year & "'and IncomeAuto='" & sqlIncome & "' and personID=" & c("PersonID")
                        End If
                        If ckTypeClr.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount" + " set Amountmoney=" & Format(c("BackPay"), CkDigi) + _
                                              "   Where AmountPeriod='" + sqlPeriod & "' and AmountMonth='" + sqlMonth & "' and AmountYear='" & ccmYear1.Value.Year & "'and IncomeAuto='" & sqlIncome & "' and personID=" & c("PersonID")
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
                        ' The insert uses the same positional parameter order as the income
                        ' branch.
                        cmdsqlStr = " INSERT INTO PRT_AMount(PersonID,AmountPeriod,Amountmonth,AmountYear,IncomeAuto,AmountMoney) " & _
                                                     " VALUES(?,?,?,?,?,?) "
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.sqlParameter_Value("@p1", "NM", c("Personid"))
                        cExecute.sqlParameter_Value("@p2", "NV", iPeriod)
                        cExecute.sqlParameter_Value("@p3", "NV", iMonth)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", s("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "DO", Format(c("BackPay"), CkDigi))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    End If
                Next
            End If
        Next
        ' ckTr is set only after every ticked type and person has been written. An exception in a
        ' loop leaves it unchanged.
        ckTr = True
        ' The completion message is shown only when both loops finish.
        MessageBox.Show(TMsg.เสร็จเรียบร้อย)
    End Sub


    Public Sub Savetxt()
        Try
            ' A failed delete is ignored. FileMode.Create below truncates any remaining file
            ' anyway.
            If File.Exists(Application.StartupPath & "\TmpFileTime\" + "tmp1" + ".txt") = True Then
                File.Delete(Application.StartupPath & "\TmpFileTime\" + "tmp1" + ".txt")
            End If
        Catch ex As Exception
        End Try
        ' The TmpFileTime folder must already exist under the startup path. A missing folder makes
        ' this constructor throw, and nothing here catches it.
        Dim stm As FileStream = New FileStream(Application.StartupPath & "\TmpFileTime\" + "tmp1" + ".txt", FileMode.Create, FileAccess.Write, FileShare.Read)
        Dim sw As StreamWriter = New StreamWriter(stm)
        sw.WriteLine(mccE_Cm1.Value)
        sw.WriteLine(mccE_Cm2.Value)
        sw.WriteLine(mccE_Cm3.Value)
        sw.WriteLine(mccE_Cm4.Value)
        sw.WriteLine(mccE_Cm5.Value)

        ' Closing the writer flushes its buffered lines to the stream before the stream itself is
        ' closed.
        sw.Close()
        stm.Close()
    End Sub
End Class
