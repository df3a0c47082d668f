' Moves each person's summed leave amount (Sum_Bath) from a source month and year into the payroll
' amount table for a target period, month and year. FSUM first asks for confirmation, then loads
' the matching people into the shared dataset's Person table. For every ticked row in the Incom
' table and then the Dec table, it looks up each person's PRT_Amount row and either updates it or
' inserts a new one. Each write uses a fresh connExecute and commits on its own. The form-level
' Wh, sqlStr, cmdsqlStr, ds_Table and cExecute are overwritten as the method runs.
Imports System.Data.OleDb
Partial Public Class FrmSenTopayroll
    Inherits System.Windows.Forms.Form

    Public Sub FSUM()
        Dim Str As String()
        ' The prompt shows the target controls mccMonth1, ccmPeriod1 and ccmYear1, which are also
        ' the keys written to PRT_Amount. The source month and year used in the query come from
        ' mccMonth and ccmYear instead.
        Str = New String() {TMsg.คุณต้องการที่จะโอน, " Summer ", TMsg.เดือน, " ", mccMonth1.Text, "  ", TMsg.งวด, "  ", ccmPeriod1.Text, "  ", TMsg.ปี, " ", ccmYear1.Value.Date.Year, " ", TMsg.ส่งระบบเงินเดือนใช่หรือไม่}

        If MessageBox.Show(String.Concat(Str), TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.No Then Exit Sub
        Try
            ' Clearing Person stops rows from an earlier run from mixing into this load. If the
            ' table isn't in the dataset yet, the indexer returns Nothing and the resulting
            ' exception is swallowed.
            ds_Table.Tables("Person").Clear()
            Reset()
        Catch ex As Exception
        End Try
        ' Only period text "1" to "5" adds a filter, limiting people to those whose matching
        ' PRT_DataPay period flag is 1. The filter is appended to whatever Wh already holds. Any
        ' other period text adds nothing.
        If ccmPeriod1.Text = "1" Then
            Wh &= " and PRT_DataPay.Period1=1 "
        End If
        If ccmPeriod1.Text = "2" Then
            Wh &= " and PRT_DataPay.Period2=1 "
        End If
        If ccmPeriod1.Text = "3" Then
            Wh &= " and PRT_DataPay.Period3=1 "
        End If
        If ccmPeriod1.Text = "4" Then
            Wh &= " and PRT_DataPay.Period4=1 "
        End If
        If ccmPeriod1.Text = "5" Then
            Wh &= " and PRT_DataPay.Period5=1 "
        End If

        ' The inner joins keep only people with both a PRT_DataPay row and a TAP_LerCALSUMLeave
        ' row for the source year and month. A person with several matching rows appears once per
        ' row.
        sqlStr = LoginTime.sqlPersonName & ",Sum_Bath  " & LoginTime.sqlForm & "  INNER JOIN  PRT_DataPay ON  PNT_Person.PersonID =  PRT_DataPay.PersonID  INNER JOIN  TAP_LerCALSUMLeave  ON (PNT_Person.PersonID = TAP_LerCALSUMLeave.PersonID and TAP_LerCALSUMLeave.Y_Sum=" & ccmYear.Value.Date.Year & " and  TAP_LerCALSUMLeave.M_Sum=" & mccMonth.Value & ")" & LoginTime.L_Wh & " " & " " & Wh & "    Order by PNT_Person.PersonCode"

        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)

        Dim rowPM As DataRow
        Dim rowDec As DataRow
        ' PRT_Amount keys are two-character text. For example, period "1" becomes "01" and month 3
        ' becomes "03".
        Dim Period As String = ccmPeriod1.Text.PadLeft(2, "0")
        Dim MonthPay As String = mccMonth1.Value
        MonthPay = MonthPay.PadLeft(2, "0")
        ' Each ticked income item is applied to every loaded person. For example, 2 ticked items
        ' and 50 people give 100 lookups and 100 writes, all with the person's same Sum_Bath.
        For Each rowDec In ds_Table.Tables("Incom").Rows
            If rowDec("ck") = True Then
                For Each rowPM In ds_Table.Tables("Person").Rows
                    Try
                        ' Cleared before each lookup so that Rows.Count reflects only this person
                        ' and item.
                        ds_Table.Tables("ck").Clear()
                        Reset()
                    Catch ex As Exception
                    End Try
                    sqlStr = "select PersonID From PRT_Amount Where AmountPeriod='" & Period & "'  and AmountMonth='" & MonthPay & "' and AmountYear='" & ccmYear1.Value.Date.Year & "' and IncomeAuto='" & rowDec("IncomeAuto") & "' and personID=" & rowPM("PersonID")
                    da_Table.GetDataset(ds_Table, sqlStr, "ck", False)
                    ' A hit means the row already exists and is updated; otherwise a new row is
                    ' inserted.
                    If ds_Table.Tables("ck").Rows.Count > 0 Then
                        ModulClass.cExecute = New connExecute("")

                        cExecute.BeginTransaction()


                        ' ckTypeAdd adds Sum_Bath to the stored amount, while ckTypeClr replaces
                        ' it. Because the ckTypeClr check runs second, replace wins if both are
                        ' checked.
                        If ckTypeAdd.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=Amountmoney + ?   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=?"
                        End If
                        If ckTypeClr.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=?   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=?"
                        End If
                        ' OleDb binds ? placeholders by position, not by the @p names. The
                        ' parameter calls must therefore follow the placeholder order: the amount
                        ' first, then period, month, year, item and person.
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.sqlParameter_Value("@p1", "DO", rowPM("Sum_Bath"))
                        cExecute.sqlParameter_Value("@p2", "NV", Period)
                        cExecute.sqlParameter_Value("@p3", "NV", MonthPay)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", rowDec("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "NM", rowPM("PersonID"))
                        ' The transaction wraps this single statement, so rows committed for
                        ' earlier people stay in place if a later write fails.
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    Else
                        ModulClass.cExecute = New connExecute("")

                        cExecute.BeginTransaction()
                        ' The insert lists PersonID first and AmountMoney last, so its parameter
                        ' order is the reverse of the update's at the ends.
                        cmdsqlStr = " INSERT INTO PRT_AMount(PersonID,AmountPeriod,Amountmonth,AmountYear,IncomeAuto,AmountMoney) "
                        cmdsqlStr &= " VALUES(?,?,?,?,?,?) "
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.sqlParameter_Value("@p1", "NM", rowPM("Personid"))
                        cExecute.sqlParameter_Value("@p2", "NV", Period)
                        cExecute.sqlParameter_Value("@p3", "NV", MonthPay)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Date.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", rowDec("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "DO", rowPM("Sum_Bath"))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    End If
                Next


            End If
        Next
        ' Runs the same update-or-insert pass for ticked deduction items in the Dec table. It uses
        ' the same Period, MonthPay and Person rows as the income pass.
        For Each rowDec In ds_Table.Tables("Dec").Rows
            If rowDec("ck") = True Then
                For Each rowPM In ds_Table.Tables("Person").Rows
                    Try
                        ds_Table.Tables("ck").Clear()
                        Reset()
                    Catch ex As Exception
                    End Try
                    sqlStr = "select PersonID From PRT_Amount Where AmountPeriod='" & Period & "'  and AmountMonth='" & MonthPay & "' and AmountYear='" & ccmYear1.Value.Date.Year & "' and IncomeAuto='" & rowDec("IncomeAuto") & "' and personID=" & rowPM("PersonID")
                    da_Table.GetDataset(ds_Table, sqlStr, "ck", False)
                    If ds_Table.Tables("ck").Rows.Count > 0 Then
                        ModulClass.cExecute = New connExecute("")

                        cExecute.BeginTransaction()


                        ' Same add-or-replace choice as the income pass: replace wins when both
                        ' boxes are checked.
                        If ckTypeAdd.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=Amountmoney + ?   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=?"
                        End If
                        If ckTypeClr.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=?   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=?"
                        End If
                        ' The placeholder order again sets the parameter order, with the amount
                        ' first and PersonID last.
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.sqlParameter_Value("@p1", "DO", rowPM("Sum_Bath"))
                        cExecute.sqlParameter_Value("@p2", "NV", Period)
                        cExecute.sqlParameter_Value("@p3", "NV", MonthPay)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", rowDec("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "NM", rowPM("PersonID"))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    Else
                        ModulClass.cExecute = New connExecute("")

                        cExecute.BeginTransaction()
                        ' The column order PersonID, period, month, year, item, amount must match
                        ' the six parameter calls below.
                        cmdsqlStr = " INSERT INTO PRT_AMount(PersonID,AmountPeriod,Amountmonth,AmountYear,IncomeAuto,AmountMoney) "
                        cmdsqlStr &= " VALUES(?,?,?,?,?,?) "
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.sqlParameter_Value("@p1", "NM", rowPM("Personid"))
                        cExecute.sqlParameter_Value("@p2", "NV", Period)
                        cExecute.sqlParameter_Value("@p3", "NV", MonthPay)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Date.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", rowDec("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "DO", rowPM("Sum_Bath"))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    End If
                Next


            End If
        Next
        ' Reached only after both passes finish. An exception from any write ends the method
        ' before this message, leaving earlier writes committed.
        MessageBox.Show(TMsg.เสร็จเรียบร้อย)
    End Sub
End Class
