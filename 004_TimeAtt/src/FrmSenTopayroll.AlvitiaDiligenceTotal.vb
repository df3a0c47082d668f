' Copies diligence-allowance totals into the payroll amount table for a chosen pay period.
' _Alvitia reads each person's Total from tmpDiligenInterubble for the source year, month and
' period picked in ccmYear, mccMonth and ccmPeriod. It writes that total to PRT_Amount under the
' target year, month and period picked in ccmYear1, mccMonth1 and ccmPeriod1. It posts once for
' each ticked row of the Incom table and again for each ticked row of the Dec table, so one person
' can get several PRT_Amount rows keyed by IncomeAuto. Each write is an update when a matching row
' exists and an insert otherwise.
Imports System.Data
Imports Microsoft.Office.Interop

Partial Public Class FrmSenTopayroll
    Inherits System.Windows.Forms.Form

    Private Sub _Alvitia()

        ' The prompt shows the target month, period and year; answering No returns before either
        ' ds_Table or the database is touched.
        If MessageBox.Show(TMsg.คุณต้องการที่จะโอน & New_DaTA & " " & TMsg.เดือน & " " & mccMonth1.Text & "  " & TMsg.งวด & "  " & _
                           ccmPeriod1.Text & "  " & TMsg.ปี & " " & ccmYear1.Value.Year & " " & TMsg.ส่งระบบเงินเดือนใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub

        Dim dr As DataRow
        ' If the Person table has not been loaded yet, Tables returns Nothing and Clear throws;
        ' the empty Catch lets the load go ahead either way.
        Try
            ds_Table.Tables("Person").Clear()
            Reset()
        Catch ex As Exception

        End Try

        ' Period numbers 1 to 5 each add a filter on the matching PRT_DataPay flag column, so only
        ' people flagged for that period are read; any other period text adds no filter.
        If ccmPeriod1.Text = "1" Then Wh &= " and PRT_DataPay.Period1=1 "
        If ccmPeriod1.Text = "2" Then Wh &= " and PRT_DataPay.Period2=1 "
        If ccmPeriod1.Text = "3" Then Wh &= " and PRT_DataPay.Period3=1 "
        If ccmPeriod1.Text = "4" Then Wh &= " and PRT_DataPay.Period4=1 "
        If ccmPeriod1.Text = "5" Then Wh &= " and PRT_DataPay.Period5=1 "


        ' BackPay is the Total column under another name. The join keeps only people whose Total
        ' for the source period is above zero, and the result is ordered by PersonCode. The year
        ' is compared as quoted text.
        sqlStr = LoginTime.sqlPersonName & ",Total  as  BackPay  " & LoginTime.sqlForm & "  INNER JOIN  PRT_DataPay ON  PNT_Person.PersonID =  PRT_DataPay.PersonID  "
        sqlStr += " INNER JOIN  tmpDiligenInterubble  ON (PNT_Person.PersonID =  tmpDiligenInterubble.PersonID and  tmpDiligenInterubble.Y_ ='" & ccmYear.Value.Year & "' and  tmpDiligenInterubble.M_='" & SqlText(mccMonth.Value) & "' And tmpDiligenInterubble.P_ = '" & SqlText(ccmPeriod.Text) & "'  and tmpDiligenInterubble.Total >0    )" & LoginTime.L_Wh & " " & " " & Wh & " Order by PNT_Person.PersonCode"

        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)

        ' Target keys are zero-padded to two characters, so period "1" becomes "01" and month 3
        ' becomes "03". They must match how PRT_Amount already stores these keys, or the existence
        ' check below never finds a row and every run inserts.
        Dim P_1 As String = ccmPeriod1.Text.PadLeft(2, "0")
        Dim m_1 As String = mccMonth1.Value
        m_1 = m_1.PadLeft(2, "0")
        ' Only rows whose ck column is True are posted, and each such row is applied to every
        ' person loaded above.
        For Each dc As DataRow In ds_Table.Tables("Incom").Rows

            If dc("ck") = True Then
                For Each dr In ds_Table.Tables("Person").Rows

                    Try
                        ds_Table.Tables("ck").Clear()
                        Reset()
                    Catch ex As Exception

                    End Try

                    ' Looks for an existing PRT_Amount row with the same period, month, year,
                    ' IncomeAuto and person; whether one is found decides between update and
                    ' insert.
                    sqlStr = "select PersonID From PRT_Amount Where AmountPeriod='" & SqlText(P_1) & "'  and AmountMonth='" & SqlText(m_1) & "' and AmountYear='" & ccmYear1.Value.Year & "' and IncomeAuto='" & SqlText(dc("IncomeAuto")) & "' and personID=" & dr("PersonID")
                    da_Table.GetDataset(ds_Table, sqlStr, "ck", False)

                    If ds_Table.Tables("ck").Rows.Count > 0 Then
                        ' Each person gets a separate connExecute and transaction, committed right
                        ' after its single statement, so rows written before a later failure stay
                        ' committed.
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        ' ckTypeAdd adds BackPay onto the stored amount, so 300 stored plus a
                        ' BackPay of 200 gives 500; ckTypeClr replaces the stored amount with 200.
                        If ckTypeAdd.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=Amountmoney + ?   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=?"
                        End If
                        If ckTypeClr.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=?   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=?"
                        End If

                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        ' Values are added in the order of the ? placeholders, amount first and
                        ' then the WHERE keys; the calls must stay in step with the statement
                        ' text.
                        cExecute.sqlParameter_Value("@p1", "DO", Format(dr("BackPay"), CkDigi))
                        cExecute.sqlParameter_Value("@p2", "NV", P_1)
                        cExecute.sqlParameter_Value("@p3", "NV", m_1)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", dc("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "NM", dr("PersonID"))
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
                        ' For the insert the order follows the column list, so PersonID comes
                        ' first and the formatted amount last.
                        cExecute.sqlParameter_Value("@p1", "NM", dr("Personid"))
                        cExecute.sqlParameter_Value("@p2", "NV", P_1)
                        cExecute.sqlParameter_Value("@p3", "NV", m_1)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", dc("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "DO", Format(dr("BackPay"), CkDigi))

                        cExecute.Transaction()

                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing

                    End If
                Next
            End If
        Next
        '----decto
        For Each dc As DataRow In ds_Table.Tables("Dec").Rows

            ' The Dec pass repeats the Incom pass with the same BackPay value and the same add or
            ' replace rule; the only difference is the table that supplies the ticked IncomeAuto
            ' codes.
            If dc("ck") = True Then
                For Each dr In ds_Table.Tables("Person").Rows

                    Try
                        ds_Table.Tables("ck").Clear()
                        Reset()
                    Catch ex As Exception

                    End Try

                    sqlStr = "select PersonID From PRT_Amount Where AmountPeriod='" & SqlText(P_1) & "'  and AmountMonth='" & SqlText(m_1) & "' and AmountYear='" & ccmYear1.Value.Year & "' and IncomeAuto='" & SqlText(dc("IncomeAuto")) & "' and personID=" & dr("PersonID")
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
                        cExecute.sqlParameter_Value("@p1", "DO", Format(dr("BackPay"), CkDigi))
                        cExecute.sqlParameter_Value("@p2", "NV", P_1)
                        cExecute.sqlParameter_Value("@p3", "NV", m_1)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", dc("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "NM", dr("PersonID"))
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
                        cExecute.sqlParameter_Value("@p1", "NM", dr("Personid"))
                        cExecute.sqlParameter_Value("@p2", "NV", P_1)
                        cExecute.sqlParameter_Value("@p3", "NV", m_1)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", dc("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "DO", Format(dr("BackPay"), CkDigi))

                        cExecute.Transaction()

                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing

                    End If
                Next
            End If
        Next

        ' Shown only when no statement threw, and it gives no count of the rows written.
        MessageBox.Show(TMsg.เสร็จเรียบร้อย)

    End Sub
End Class
