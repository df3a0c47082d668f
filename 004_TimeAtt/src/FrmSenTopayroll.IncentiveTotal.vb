' Copies incentive totals from TAP_DataChie into payroll amounts in PRT_Amount after the user
' confirms. Chi loads one Money value per person for the period chosen in the ccmYear, ccmPeriod
' and mccMonth controls, then writes it under the period chosen in ccmYear1, ccmPeriod1 and
' mccMonth1. It does this for every checked row of the Incom table and then of the Dec table. For
' each pair of income code and person, it looks for an existing PRT_Amount row and then either
' updates it or inserts one. Each write runs in its own transaction.
Partial Public Class FrmSenTopayroll
    Inherits System.Windows.Forms.Form

    Sub Chi()
        Dim Row As DataRow
        Dim Row1 As DataRow

        ' Answering No ends the method before any table is cleared or any query is built.
        If MessageBox.Show(TMsg.คุณต้องการที่จะโอน & " " & TMsg.เงินจูงใจ & " " & TMsg.เดือน & " " & mccMonth1.Text & "  " & TMsg.งวด & "  " & ccmPeriod1.Text & "  " & TMsg.ปี & " " & ccmYear1.Value.Year & " " & TMsg.ส่งระบบเงินเดือนใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.No Then Exit Sub

        ' Exceptions here are ignored, so the transfer still goes on when the Person table cannot
        ' be cleared.
        Try
            ds_Table.Tables("Person").Clear()
            Reset()
        Catch ex As Exception
        End Try

        ' Only the values 1 to 5 add a period filter. For example, period "3" limits the rows to
        ' people whose PRT_DataPay.Period3 is 1. Any other text adds no period condition.
        If ccmPeriod1.Text = "1" Then
            Wh = Wh & " and PRT_DataPay.Period1=1 "
        End If
        If ccmPeriod1.Text = "2" Then
            Wh = Wh & " and PRT_DataPay.Period2=1 "
        End If
        If ccmPeriod1.Text = "3" Then
            Wh = Wh & " and PRT_DataPay.Period3=1 "
        End If
        If ccmPeriod1.Text = "4" Then
            Wh = Wh & " and PRT_DataPay.Period4=1 "
        End If
        If ccmPeriod1.Text = "5" Then
            Wh = Wh & " and PRT_DataPay.Period5=1 "
        End If

        ' Each person's TAP_DataChie.Total_ is read as Money for the source year, period and
        ' month. The login filter L_Wh and Wh are then appended, and the rows are ordered by
        ' PersonCode. The two inner joins drop people who have no PRT_DataPay row or no matching
        ' TAP_DataChie row.
        sqlStr = M_Declared.LoginTime.sqlPersonName & ",TAP_DataChie.Total_ as Money " & " " & M_Declared.LoginTime.sqlForm & "  INNER JOIN  PRT_DataPay ON  PNT_Person.PersonID =  PRT_DataPay.PersonID " & " INNER JOIN  TAP_DataChie ON (PNT_Person.PersonID =  TAP_DataChie.PersonID and TAP_DataChie.Year_='" & ccmYear.Value.Year & "' and TAP_DataChie.Period_='" & SqlText(ccmPeriod.Text) & "' and TAP_DataChie.Month_='" & SqlText(mccMonth.Value) & "')" & M_Declared.LoginTime.L_Wh & " " & " " & Wh & "  " & "  Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)
        ' Target period and month are padded to two characters to match how they are stored. For
        ' example, period "1" becomes "01" and month 3 becomes "03".
        Dim sPeriod As String = ccmPeriod1.Text.PadLeft(2, "0"c)
        Dim sMonth As String = mccMonth1.Value
        sMonth = sMonth.PadLeft(2, "0"c)

        ' Only Incom rows whose ck column is True are written. Each one supplies the IncomeAuto
        ' code that every listed person receives.
        For Each Row1 In ds_Table.Tables("Incom").Rows
            If Row1("ck") = True Then


                For Each Row In ds_Table.Tables("Person").Rows
                    Try
                        ' Clearing ck before each lookup makes Rows.Count below reflect only this
                        ' person and this code.
                        ds_Table.Tables("ck").Clear()
                        Reset()
                    Catch ex As Exception
                    End Try

                    ' The lookup matches the same five keys that the UPDATE uses: period, month,
                    ' year, IncomeAuto and personID.
                    sqlStr = "select PersonID From PRT_Amount Where AmountPeriod='" & SqlText(sPeriod) & "'  and AmountMonth='" & SqlText(sMonth) & "' and AmountYear='" & ccmYear1.Value.Year & "' and IncomeAuto='" & SqlText(Row1("IncomeAuto")) & "' and personID=" & Row("PersonID")
                    da_Table.GetDataset(ds_Table, sqlStr, "ck", False)
                    ' A match means the row already exists and is changed in place. Otherwise a
                    ' new row is inserted.
                    If ds_Table.Tables("ck").Rows.Count > 0 Then
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        ' Add mode keeps what is already stored. For example, an existing 500 plus
                        ' a Money of 200 gives 700. Clear mode replaces the stored value, so the
                        ' same case gives 200.
                        If ckTypeAdd.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=Amountmoney + ?   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=? "
                        End If
                        If ckTypeClr.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=?   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=? "
                        End If
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        ' The placeholders are positional, so the parameters must be added in the
                        ' order of the question marks: money first, then the five keys.
                        cExecute.sqlParameter_Value("@p1", "DO", (Row("Money")))
                        cExecute.sqlParameter_Value("@p2", "NV", sPeriod)
                        cExecute.sqlParameter_Value("@p3", "NV", sMonth)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", (Row1("IncomeAuto")))
                        cExecute.sqlParameter_Value("@p6", "NM", (Row("PersonID")))
                        ' Each person gets a fresh connExecute that is committed on its own. Rows
                        ' written before a later failure stay committed.
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    Else
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        ' The parameter order here follows the column list, with PersonID first
                        ' and AmountMoney last. This order differs from the UPDATE above.
                        cmdsqlStr = " INSERT INTO PRT_AMount(PersonID,AmountPeriod,Amountmonth,AmountYear,IncomeAuto,AmountMoney)  VALUES(?,?,?,?,?,?) "
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.sqlParameter_Value("@p1", "NM", (Row("Personid")))
                        cExecute.sqlParameter_Value("@p2", "NV", sPeriod)
                        cExecute.sqlParameter_Value("@p3", "NV", sMonth)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", (Row1("IncomeAuto")))
                        cExecute.sqlParameter_Value("@p6", "DO", (Row("Money")))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    End If
                Next
            End If
        Next
        ' Dec rows go through the same add, clear or insert logic with their own IncomeAuto codes.
        ' Each code receives the same incentive Money as the income codes.
        For Each Row1 In ds_Table.Tables("Dec").Rows
            If Row1("ck") = True Then
                For Each Row In ds_Table.Tables("Person").Rows
                    Try
                        ds_Table.Tables("ck").Clear()
                        Reset()
                    Catch ex As Exception
                    End Try

                    sqlStr = "select PersonID From PRT_Amount Where AmountPeriod='" & SqlText(sPeriod) & "'  and AmountMonth='" & SqlText(sMonth) & "' and AmountYear='" & ccmYear1.Value.Year & "' and IncomeAuto='" & SqlText(Row1("IncomeAuto")) & "' and personID=" & Row("PersonID")
                    da_Table.GetDataset(ds_Table, sqlStr, "ck", False)
                    ' If the lookup finds a row, it is updated in the same way as in the Incom
                    ' loop. Otherwise a row is inserted.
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
                        ' The money comes first because the UPDATE puts its SET placeholder before
                        ' the WHERE keys.
                        cExecute.sqlParameter_Value("@p1", "DO", (Row("Money")))
                        cExecute.sqlParameter_Value("@p2", "NV", sPeriod)
                        cExecute.sqlParameter_Value("@p3", "NV", sMonth)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", (Row1("IncomeAuto")))
                        cExecute.sqlParameter_Value("@p6", "NM", (Row("PersonID")))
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
                        ' The INSERT takes PersonID first and money last, following its column
                        ' list.
                        cExecute.sqlParameter_Value("@p1", "NM", (Row("Personid")))
                        cExecute.sqlParameter_Value("@p2", "NV", sPeriod)
                        cExecute.sqlParameter_Value("@p3", "NV", sMonth)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", (Row1("IncomeAuto")))
                        cExecute.sqlParameter_Value("@p6", "DO", (Row("Money")))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    End If
                Next
            End If
        Next
        ' The message is shown after both loops, even when no rows were checked or no person
        ' matched.
        MessageBox.Show(TMsg.เสร็จเรียบร้อย)
    End Sub

End Class
