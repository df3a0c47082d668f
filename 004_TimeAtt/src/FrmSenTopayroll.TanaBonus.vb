' Transfers each person's bonus into the PRT_Amount table for the chosen period, month and year.
' After the user confirms, it pairs every ticked row of the Incom table and then of the Dec table
' with every row of the Data table. For each pair it checks whether a PRT_Amount row already
' exists for that period, income code and person, then updates that row or inserts a new one. The
' ckTypeAdd and ckTypeClr checkboxes decide whether an update adds the bonus to the stored amount
' or replaces it. Two shared helpers prepare values that are concatenated into the lookup query.
Partial Public Class FrmSenTopayroll
    Inherits System.Windows.Forms.Form


    Private Sub _BonusTana()
        ' Answering No returns before anything is read or written.
        If MessageBox.Show(TMsg.คุณต้องการที่จะโอน & " โบนัส  " & TMsg.เดือน & " " & mccMonth1.Text & "  " & TMsg.งวด & "  " & ccmPeriod1.Text & "  " & TMsg.ปี & " " & ccmYear1.Value.Year & " " & TMsg.ส่งระบบเงินเดือนใช่หรือไม่, _
                           TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = _
            Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        Dim sMonth As String
        Dim sPeriod As String
        ' Period and month are padded to two characters to match the stored keys, so period "1"
        ' becomes "01" and month 3 becomes "03".
        sPeriod = ccmPeriod1.Text.PadLeft(2, "0")
        sMonth = mccMonth1.Value
        sMonth = sMonth.PadLeft(2, "0")

        ' Only ticked income items are written, and each one is written for every person in Data,
        ' so 2 ticked items and 50 people give 100 lookups and 100 writes.
        For Each row1 As DataRow In ds_Table.Tables("Incom").Rows
            If row1("ck") = True Then
                For Each row As DataRow In ds_Table.Tables("Data").Rows

                    Try
                        ' Clearing "ck" keeps the existence test from seeing the previous person's
                        ' result. The empty Catch ignores any failure at this step.
                        ds_Table.Tables("ck").Clear()
                        Reset()
                    Catch ex As Exception

                    End Try

                    ' The lookup key is period, month, year, income code and person. Text parts go
                    ' through SqlText and the person id goes through SqlNumber.
                    sqlStr = "select PersonID From PRT_Amount Where AmountPeriod='" & SqlText(sPeriod) & "'  and AmountMonth='" & SqlText(sMonth) & "' and AmountYear='" & ccmYear1.Value.Year & "' and IncomeAuto='" & SqlText(row1("IncomeAuto")) & "' and personID=" & SqlNumber(row("PersonID"))

                    da_Table.GetDataset(ds_Table, sqlStr, "ck", False)

                    ' A hit means this person already has an amount for this income in this
                    ' period, so the row is updated rather than inserted a second time.
                    If ds_Table.Tables("ck").Rows.Count > 0 Then


                        cExecute = New connExecute("")

                        cExecute.BeginTransaction()

                        ' With ckTypeAdd, a stored 1000 and a bonus of 500 become 1500.
                        If ckTypeAdd.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=Amountmoney + ?   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=?"
                        End If

                        ' With ckTypeClr, the same case stores 500 and drops the earlier 1000.
                        If ckTypeClr.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=?   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=?"
                        End If


                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()

                        ' The ? placeholders are bound by position, so these calls must follow the
                        ' order of the UPDATE: the amount first, then the five key columns. The
                        ' bonus is formatted with CkDigi before it is bound.
                        cExecute.sqlParameter_Value("@p1", "DO", Format(row("Bonus"), CkDigi))
                        cExecute.sqlParameter_Value("@p2", "NV", sPeriod)
                        cExecute.sqlParameter_Value("@p3", "NV", sMonth)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", row1("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "NM", row("PersonID"))

                        ' Each write is executed and committed on its own before the next pair is
                        ' looked up.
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

                        ' Here PersonID comes first and the amount comes last, which matches the
                        ' INSERT column list rather than the UPDATE.
                        cExecute.sqlParameter_Value("@p1", "NM", row("Personid"))
                        cExecute.sqlParameter_Value("@p2", "NV", sPeriod)
                        cExecute.sqlParameter_Value("@p3", "NV", sMonth)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", row1("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "DO", Format(row("Bonus"), CkDigi))

                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing


                    End If

                Next
            End If
        Next

        ' This repeats the lookup-then-update-or-insert pass for ticked rows of Dec. It writes the
        ' same Bonus value under each Dec row's IncomeAuto code.
        For Each row1 As DataRow In ds_Table.Tables("Dec").Rows

            If row1("ck") = True Then
                For Each row As DataRow In ds_Table.Tables("Data").Rows

                    Try
                        ds_Table.Tables("ck").Clear()
                        Reset()
                    Catch ex As Exception

                    End Try

                    sqlStr = "select PersonID From PRT_Amount Where AmountPeriod='" & SqlText(sPeriod) & "'  and AmountMonth='" & SqlText(sMonth) & "' and AmountYear='" & ccmYear1.Value.Year & "' and IncomeAuto='" & SqlText(row1("IncomeAuto")) & "' and personID=" & SqlNumber(row("PersonID"))

                    da_Table.GetDataset(ds_Table, sqlStr, "ck", False)

                    If ds_Table.Tables("ck").Rows.Count > 0 Then

                        cExecute = New connExecute("")

                        cExecute.BeginTransaction()

                        If ckTypeAdd.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=Amountmoney + ?   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=?"
                        End If

                        If ckTypeClr.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=?   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=?"
                        End If

                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()

                        cExecute.sqlParameter_Value("@p1", "DO", Format(row("Bonus"), CkDigi))
                        cExecute.sqlParameter_Value("@p2", "NV", sPeriod)
                        cExecute.sqlParameter_Value("@p3", "NV", sMonth)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", row1("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "NM", row("PersonID"))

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

                        cExecute.sqlParameter_Value("@p1", "NM", row("Personid"))
                        cExecute.sqlParameter_Value("@p2", "NV", sPeriod)
                        cExecute.sqlParameter_Value("@p3", "NV", sMonth)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", row1("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "DO", Format(row("Bonus"), CkDigi))

                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing


                    End If

                Next
            End If
        Next

        ' Shown once, after both passes have finished.
        MessageBox.Show(TMsg.เสร็จเรียบร้อย)
    End Sub

    ''' <summary>
    ''' Doubles each single quote so the value stays inside its quoted literal; for example ab'c
    ''' becomes ab''c.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As Object) As String
        Return Convert.ToString(value).Replace("'", "''")
    End Function

    ''' <summary>
    ''' Uses the invariant culture so 1234.5 is written with a dot, whatever the machine's decimal
    ''' separator is. A value that cannot be converted makes Convert.ToDecimal throw.
    ''' </summary>
    Private Shared Function SqlNumber(ByVal value As Object) As String
        Return Convert.ToDecimal(value).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

End Class
