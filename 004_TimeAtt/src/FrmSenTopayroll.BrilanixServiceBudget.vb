' Copies each selected person's service budget into payroll amounts once the user confirms. It
' loads, into the shared "Person" table, the people flagged for the chosen payroll period who have
' a positive TotalBudgetLorbetor for the budget month and year. For every checked row of the
' "Incom" and then the "Dec" tables, it pairs that item with each of these people. It first looks
' the pair up in PRT_Amount, then updates the existing row or inserts a new one, each write in its
' own connExecute transaction. The form fields ds_Table, da_Table, sqlStr, Wh, cmdsqlStr and
' cExecute carry state between these steps, and QuoteText escapes values spliced into SQL text.
Imports System.Data.OleDb

Partial Public Class FrmSenTopayroll
    Inherits System.Windows.Forms.Form

    Private Sub _BrilanixServiceNew()

        ' Answering No leaves before any table is cleared or any row is written; the prompt names
        ' the target month, period and year taken from the controls ending in 1.
        If MessageBox.Show(TMsg.คุณต้องการที่จะโอน & New_DaTA & " " & TMsg.เดือน & " " & mccMonth1.Text _
            & "  " & TMsg.งวด & "  " & ccmPeriod1.Text & "  " & TMsg.ปี & " " & ccmYear1.Value.Year & " " & TMsg.ส่งระบบเงินเดือนใช่หรือไม่, TMsg.คำเตือน, _
          MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        ' The Person table is emptied so rows from an earlier run are not written again; any
        ' exception here is swallowed so the load below still runs.
        Try
            ds_Table.Tables("Person").Clear()
            Reset()
        Catch ex As Exception
        End Try

        ' Val gives 0 for empty or non-numeric text, so anything other than 1 to 5 filters on
        ' PeriodSP; for example "3" adds Period3=1 and "" adds PeriodSP=1.
        Select Case Val(ccmPeriod1.Text & "")
            Case 1
                Wh &= " and PRT_DataPay.Period1=1 "
            Case 2
                Wh &= " and PRT_DataPay.Period2=1 "
            Case 3
                Wh &= " and PRT_DataPay.Period3=1 "
            Case 4
                Wh &= " and PRT_DataPay.Period4=1 "
            Case 5
                Wh &= " and PRT_DataPay.Period5=1 "
            Case Else
                Wh &= " and PRT_DataPay.PeriodSP=1 "
        End Select

        ' The budget is read for the month and year in mccMonth and ccmYear, not the payroll
        ' target controls ending in 1. The inner join drops anyone whose TotalBudgetLorbetor is zero or
        ' who has no budget row, so those people get nothing written.
        sqlStr = M_Declared.LoginTime.sqlPersonName & ",TotalBudgetLorbetor  as  BackPay  " & M_Declared.LoginTime.sqlForm & _
        "  INNER JOIN  PRT_DataPay ON " & _
        " PNT_Person.PersonID =  PRT_DataPay.PersonID  " _
            & " INNER JOIN  TAP_Service_BranchPerson  ON (PNT_Person.PersonID =  TAP_Service_BranchPerson.PersonID and  TAP_Service_BranchPerson.Y_ ='" & ccmYear.Value.Year & "' and  TAP_Service_BranchPerson.M_='" & QuoteText(mccMonth.Value) & "'   and TAP_Service_BranchPerson.TotalBudgetLorbetor >0    )" & M_Declared.LoginTime.L_Wh & " " & " " & Wh & " Order by PNT_Person.PersonCode"
        ' The loaded rows carry the budget as BackPay, which becomes the amount written for every
        ' checked item below.
        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)


        Dim dr_add As DataRow
        Dim dr_Per As DataRow

        Dim nPeriod, nPeriod1 As String


        ' Period and month are padded to two characters ("3" becomes "03") because they are stored
        ' and matched as text keys in AmountPeriod and AmountMonth.
        nPeriod = ccmPeriod1.Text.PadLeft(2, "0")
        nPeriod1 = mccMonth1.Value
        nPeriod1 = nPeriod1.PadLeft(2, "0")

        ' Only items whose ck column is True are written; each checked item receives the same
        ' per-person BackPay.
        For Each dr_add In ds_Table.Tables("Incom").Rows

            If dr_add.Item("ck") = True Then

                For Each dr_Per In ds_Table.Tables("Person").Rows

                    ' Emptying "ck" before each lookup makes the row count below reflect only this
                    ' person and item.
                    Try
                        ds_Table.Tables("ck").Clear()
                        Reset()
                    Catch ex As Exception

                    End Try
                    ' The key is period, month, year, IncomeAuto and PersonID; text values go
                    ' through QuoteText, while the year and PersonID are placed unquoted.
                    sqlStr = "select PersonID From PRT_Amount Where AmountPeriod='" & QuoteText(nPeriod) & "'  and AmountMonth='" & QuoteText(nPeriod1) & "' and AmountYear='" & ccmYear1.Value.Year & "' and IncomeAuto='" & QuoteText(dr_add.Item("IncomeAuto")) & "' and personID=" & dr_Per.Item("PersonID")
                    da_Table.GetDataset(ds_Table, sqlStr, "ck", False)


                    ' An existing row is updated; a missing one is inserted with the budget as its
                    ' amount.
                    If ds_Table.Tables("ck").Rows.Count > 0 Then

                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()

                        ' With ckTypeAdd the budget is added to the stored amount (1000 stored
                        ' plus BackPay 250 gives 1250); with ckTypeClr it replaces it (giving
                        ' 250). If both are checked, the ckTypeClr statement is assigned last and
                        ' is the one run.
                        If ckTypeAdd.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=Amountmoney + ?   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=?"
                        End If

                        If ckTypeClr.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=?   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=?"
                        End If


                        ' OleDb binds "?" placeholders by position, so the order of the parameter
                        ' calls must follow the statement: amount first, then the WHERE keys in
                        ' order.
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        ' BackPay is formatted with the CkDigi pattern before it is bound.
                        cExecute.sqlParameter_Value("@p1", "DO", Format(dr_Per.Item("BackPay"), CkDigi))
                        cExecute.sqlParameter_Value("@p2", "NV", nPeriod)
                        cExecute.sqlParameter_Value("@p3", "NV", nPeriod1)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", dr_add.Item("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "NM", dr_Per.Item("PersonID"))
                        ' Each update is committed on its own, so rows written before a failure
                        ' stay written.
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    Else
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        ' The insert lists PersonID first and AmountMoney last, so its parameter
                        ' order differs from the update's.
                        cmdsqlStr = " INSERT INTO PRT_AMount(PersonID,AmountPeriod,Amountmonth,AmountYear,IncomeAuto,AmountMoney) " _
                                                                & " VALUES(?,?,?,?,?,?) "
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.sqlParameter_Value("@p1", "NM", dr_Per.Item("Personid"))
                        cExecute.sqlParameter_Value("@p2", "NV", nPeriod)
                        cExecute.sqlParameter_Value("@p3", "NV", nPeriod1)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", dr_add.Item("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "DO", Format(dr_Per.Item("BackPay"), CkDigi))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    End If

                Next
            End If

        Next

        ' The "Dec" items go through the same lookup, update and insert steps as the "Incom"
        ' items, keyed by each Dec row's IncomeAuto.
        For Each dr_add In ds_Table.Tables("Dec").Rows

            If dr_add.Item("ck") = True Then

                For Each dr_Per In ds_Table.Tables("Person").Rows

                    Try
                        ds_Table.Tables("ck").Clear()
                        Reset()
                    Catch ex As Exception

                    End Try
                    sqlStr = "select PersonID From PRT_Amount Where AmountPeriod='" & QuoteText(nPeriod) & "'  and AmountMonth='" & QuoteText(nPeriod1) & "' and AmountYear='" & ccmYear1.Value.Year & "' and IncomeAuto='" & QuoteText(dr_add.Item("IncomeAuto")) & "' and personID=" & dr_Per.Item("PersonID")
                    da_Table.GetDataset(ds_Table, sqlStr, "ck", False)


                    If ds_Table.Tables("ck").Rows.Count > 0 Then

                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()

                        ' Same add-or-replace choice as above: ckTypeAdd adds, ckTypeClr
                        ' overwrites, and ckTypeClr wins if both are checked.
                        If ckTypeAdd.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=Amountmoney + ?   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=?"
                        End If

                        If ckTypeClr.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=?   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=?"
                        End If


                        ' Parameters again follow the "?" order: amount, period, month, year,
                        ' IncomeAuto, PersonID.
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.sqlParameter_Value("@p1", "DO", Format(dr_Per.Item("BackPay"), CkDigi))
                        cExecute.sqlParameter_Value("@p2", "NV", nPeriod)
                        cExecute.sqlParameter_Value("@p3", "NV", nPeriod1)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", dr_add.Item("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "NM", dr_Per.Item("PersonID"))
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
                        ' Parameters are bound in the insert column order, from PersonID through
                        ' to AmountMoney.
                        cExecute.sqlParameter_Value("@p1", "NM", dr_Per.Item("Personid"))
                        cExecute.sqlParameter_Value("@p2", "NV", nPeriod)
                        cExecute.sqlParameter_Value("@p3", "NV", nPeriod1)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", dr_add.Item("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "DO", Format(dr_Per.Item("BackPay"), CkDigi))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    End If

                Next
            End If

        Next

        ' Reached only after both loops finish; a failed write raises out of the method before
        ' this message.
        MessageBox.Show(TMsg.เสร็จเรียบร้อย)


    End Sub

    ''' <summary>
    ''' Convert.ToString turns Nothing or DBNull into an empty string, and each single quote is
    ''' doubled, so O'Neil becomes O''Neil inside a quoted SQL literal.
    ''' </summary>
    Private Shared Function QuoteText(ByVal value As Object) As String
        Return Convert.ToString(value).Replace("'", "''")
    End Function

End Class
