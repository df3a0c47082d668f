' Copies back-pay amounts from attendance into payroll income and deduction entries. A Yes/No
' prompt must be confirmed first. Then one query loads each person who has a positive TAP_DataChie
' amount for the source year, month and period, limited to people flagged for the target period.
' For every ticked row in the Incom and Dec tables, each loaded person gets that amount written
' into PRT_Amount under the target period, month, year and IncomeAuto code. The write adds to an
' existing amount, replaces it, or inserts a new row.
Partial Public Class FrmSenTopayroll
    Inherits System.Windows.Forms.Form

    Private Sub dbpay()
        Dim Dra As DataRow
        Dim Drd As DataRow
        Dim CMyear, cMmonth, Cperiod As String
        Dim i As Double
        ' The prompt shows the target month, period and year (the controls ending in 1). Answering
        ' No leaves both tables untouched.
        If MessageBox.Show(TMsg.คุณต้องการที่จะโอน & New_DaTA & " " & TMsg.เดือน & " " & mccMonth1.Text & "  " & TMsg.งวด & "  " & ccmPeriod1.Text & "  " & TMsg.ปี & " " & ccmYear1.Value.Year & " " & TMsg.ส่งระบบเงินเดือนใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        ' The Try swallows the error raised when the Person table does not exist yet, such as on a
        ' first run.
        Try
            ds_Table.Tables("Person").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        ' Val turns non-numeric period text into 0. For example, "3" selects Period3=1, while "SP"
        ' or an empty box gives 0 and falls to PeriodSP=1.
        i = Val(ccmPeriod1.Text & "")
        If i = 1 Then
            Wh &= " and PRT_DataPay.Period1=1 "
        ElseIf i = 2 Then
            Wh &= " and PRT_DataPay.Period2=1 "
        ElseIf i = 3 Then
            Wh &= " and PRT_DataPay.Period3=1 "
        ElseIf i = 4 Then
            Wh &= " and PRT_DataPay.Period4=1 "
        ElseIf i = 5 Then
            Wh &= " and PRT_DataPay.Period5=1 "
        Else
            Wh &= " and PRT_DataPay.PeriodSP=1 "
        End If
        ' The join is keyed on the source controls (ccmYear, mccMonth, ccmPeriod), not the target
        ' ones. The amount can therefore come from a different period than the one it is posted
        ' to. The Money_ >0 condition keeps people with no back pay out of every loop below.
        sqlStr = LoginTime.sqlPersonName & ", TAP_DataChie.Money_  as  BackPay  " & LoginTime.sqlForm & "  INNER JOIN  PRT_DataPay ON  PNT_Person.PersonID =  PRT_DataPay.PersonID  " _
                & " INNER JOIN  TAP_DataChie" _
                & "  ON (PNT_Person.PersonID =  TAP_DataChie.PersonID and  TAP_DataChie.Year_ ='" & ccmYear.Value.Year & "'" _
                & " and  TAP_DataChie.Month_='" & SqlText(mccMonth.Value) & "'  " _
                & " and  TAP_DataChie.Period_='" & SqlText(ccmPeriod.Text) & "'" _
                & " and TAP_DataChie.Money_ >0 )" & LoginTime.L_Wh & " " & " " & Wh & " Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)
        ' Zero-padding makes the keys match the stored two-character form. For example, period "1"
        ' becomes "01" and month 3 becomes "03". The existence check and the writes use the same
        ' values.
        Cperiod = ccmPeriod1.Text.PadLeft(2, "0"c)
        cMmonth = mccMonth1.Value
        cMmonth = cMmonth.PadLeft(2, "0"c)
        ' Only income codes whose ck column is ticked are posted. Every person in the Person table
        ' receives the same BackPay value under each ticked code.
        For Each Dra In ds_Table.Tables("Incom").Rows
            If Dra("ck") = True Then
                For Each Drd In ds_Table.Tables("Person").Rows
                    ' The ck table holds the result of the existence check. It is cleared before
                    ' each check so that a row left from the previous person or code cannot count
                    ' as a match.
                    Try
                        ds_Table.Tables("ck").Clear()
                        FileSystem.Reset()
                    Catch ex As Exception

                    End Try
                    sqlStr = "select PersonID From PRT_Amount" _
                    & " Where AmountPeriod='" & SqlText(Cperiod) & "' " _
                    & " and AmountMonth='" & SqlText(cMmonth) & "'" _
                    & " and AmountYear='" & ccmYear1.Value.Year & "'" _
                    & " and IncomeAuto='" & SqlText(Dra("IncomeAuto")) & "'" _
                    & " and personID=" & Drd("PersonID")

                    da_Table.GetDataset(ds_Table, sqlStr, "ck", False)
                    ' A match means a row already exists for this person, period, month, year and
                    ' code. That row is updated, and a new row is inserted only when there is
                    ' none.
                    If ds_Table.Tables("ck").Rows.Count > 0 Then
                        cExecute = New connExecute("")

                        cExecute.BeginTransaction()
                        ' When both boxes are checked, the later ckTypeClr text overwrites this
                        ' one, so the amount is replaced rather than added.
                        If ckTypeAdd.Checked Then
                            cmdsqlStr = " Update PRT_AMount" _
                            & " set Amountmoney=Amountmoney + ?  " _
                            & " Where AmountPeriod=?" _
                            & " and AmountMonth=?" _
                            & " and AmountYear=?" _
                            & " and IncomeAuto=?" _
                            & " and personID=?"

                        End If
                        If ckTypeClr.Checked Then
                            cmdsqlStr = " Update PRT_AMount" _
                            & " set Amountmoney=?  " _
                            & " Where AmountPeriod=?" _
                            & " and AmountMonth=?" _
                            & " and AmountYear=?" _
                            & " and IncomeAuto=?" _
                            & " and personID=?"

                        End If
                        cExecute.sqlStr = cmdsqlStr

                        cExecute.cmdConnection()
                        ' The placeholders are positional "?" markers, so the parameters must be
                        ' added in the same order as they appear in the SQL. Here the amount comes
                        ' first and PersonID last, matching the UPDATE text.
                        cExecute.sqlParameter_Value("@p1", "DO", Format(Drd("BackPay"), CkDigi))
                        cExecute.sqlParameter_Value("@p2", "NV", Cperiod)
                        cExecute.sqlParameter_Value("@p3", "NV", cMmonth)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", (Dra("IncomeAuto")))
                        cExecute.sqlParameter_Value("@p6", "NM", Drd("PersonID"))
                        ' Each person-and-code write runs in its own transaction and is committed
                        ' at once. If a later iteration throws, the amounts already posted stay in
                        ' the database.
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing


                    Else
                        cExecute = New connExecute("")

                        cExecute.BeginTransaction()
                        cmdsqlStr = " INSERT INTO PRT_AMount(PersonID,AmountPeriod,Amountmonth,AmountYear,IncomeAuto,AmountMoney)  " _
                                     & "VALUES(?,?,?,?,?,?) "
                        cExecute.sqlStr = cmdsqlStr

                        cExecute.cmdConnection()
                        ' For the INSERT, the parameter order follows the column list instead.
                        ' PersonID comes first and the formatted BackPay last.
                        cExecute.sqlParameter_Value("@p1", "NM", Drd("Personid"))
                        cExecute.sqlParameter_Value("@p2", "NV", Cperiod)
                        cExecute.sqlParameter_Value("@p3", "NV", cMmonth)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", (Dra("IncomeAuto")))
                        cExecute.sqlParameter_Value("@p6", "DO", Format(Drd("BackPay"), CkDigi))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing

                    End If
                Next
            End If

        Next
        ' The Dec table goes through the same check, then update or insert, as the income loop.
        ' Ticked deduction codes therefore also receive BackPay as a positive value under their
        ' own IncomeAuto.
        For Each Dra In ds_Table.Tables("Dec").Rows
            If Dra("ck") = True Then
                For Each Drd In ds_Table.Tables("Person").Rows
                    Try
                        ds_Table.Tables("ck").Clear()
                        FileSystem.Reset()
                    Catch ex As Exception

                    End Try
                    sqlStr = "select PersonID From PRT_Amount" _
                    & " Where AmountPeriod='" & SqlText(Cperiod) & "' " _
                    & " and AmountMonth='" & SqlText(cMmonth) & "'" _
                    & " and AmountYear='" & ccmYear1.Value.Year & "'" _
                    & " and IncomeAuto='" & SqlText(Dra("IncomeAuto")) & "'" _
                    & " and personID=" & Drd("PersonID")

                    da_Table.GetDataset(ds_Table, sqlStr, "ck", False)
                    If ds_Table.Tables("ck").Rows.Count > 0 Then
                        cExecute = New connExecute("")

                        cExecute.BeginTransaction()
                        ' As in the income loop, ckTypeClr takes priority over ckTypeAdd when both
                        ' are checked.
                        If ckTypeAdd.Checked Then
                            cmdsqlStr = " Update PRT_AMount" _
                            & " set Amountmoney=Amountmoney + ?  " _
                            & " Where AmountPeriod=?" _
                            & " and AmountMonth=?" _
                            & " and AmountYear=?" _
                            & " and IncomeAuto=?" _
                            & " and personID=?"

                        End If
                        If ckTypeClr.Checked Then
                            cmdsqlStr = " Update PRT_AMount" _
                            & " set Amountmoney=?  " _
                            & " Where AmountPeriod=?" _
                            & " and AmountMonth=?" _
                            & " and AmountYear=?" _
                            & " and IncomeAuto=?" _
                            & " and personID=?"

                        End If

                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        ' The BackPay value is formatted with the CkDigi format string before it
                        ' is bound as the "DO" parameter.
                        cExecute.sqlParameter_Value("@p1", "DO", Format(Drd("BackPay"), CkDigi))
                        cExecute.sqlParameter_Value("@p2", "NV", Cperiod)
                        cExecute.sqlParameter_Value("@p3", "NV", cMmonth)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", (Dra("IncomeAuto")))
                        cExecute.sqlParameter_Value("@p6", "NM", Drd("PersonID"))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing

                    Else
                        cExecute = New connExecute("")

                        cExecute.BeginTransaction()
                        cmdsqlStr = " INSERT INTO PRT_AMount(PersonID,AmountPeriod,Amountmonth,AmountYear,IncomeAuto,AmountMoney)  " _
                                    & "VALUES(?,?,?,?,?,?) "

                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.sqlParameter_Value("@p1", "NM", Drd("Personid"))
                        cExecute.sqlParameter_Value("@p2", "NV", Cperiod)
                        cExecute.sqlParameter_Value("@p3", "NV", cMmonth)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", (Dra("IncomeAuto")))
                        cExecute.sqlParameter_Value("@p6", "DO", Format(Drd("BackPay"), CkDigi))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing

                    End If
                Next


            End If

        Next

        ' This message is shown whether or not any row was written. For example, it still appears
        ' when no income or deduction code is ticked or the Person query returns nothing.
        MessageBox.Show(TMsg.เสร็จเรียบร้อย)

    End Sub

End Class
