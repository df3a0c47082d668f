' Copies per-person totals from tmpDiligenInterubble into the payroll amount table PRT_Amount.
' Up_month first asks for confirmation, then loads into the Person table the people who pass the
' target-period flag and whose source total for the selected year, month and period is above zero,
' with that total named BackPay. It then walks each ticked row of the Incom table and then of the
' Dec table. For each pairing with a person, it updates or inserts the PRT_Amount row keyed by
' target period, month, year, IncomeAuto and PersonID. The source key comes from ccmYear, mccMonth
' and ccmPeriod, while the target key comes from the controls ending in 1. Each write commits in
' its own transaction, so rows written before an exception stay written.
Partial Public Class FrmSenTopayroll
    Inherits System.Windows.Forms.Form

    Private Sub Up_month()
        ' Answering No returns before any data is touched; the prompt shows the target month,
        ' period and year taken from the controls ending in 1.
        If MessageBox.Show(TMsg.คุณต้องการที่จะโอน + New_DaTA + " " & TMsg.เดือน & " " & mccMonth1.Text & "  " + TMsg.งวด + "  " + ccmPeriod1.Text + "  " + TMsg.ปี + " " & ccmYear1.Value.Year & " " + TMsg.ส่งระบบเงินเดือนใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then Exit Sub
        Try
            ' Person is emptied so rows from an earlier run are not mixed into this load; any
            ' error raised here is swallowed and the load goes on.
            ds_Table.Tables("Person").Clear()
            Reset()
        Catch ex As Exception

        End Try
        Dim Dx As String
        '*******************
        Select Case Val(ccmPeriod1.Text & "")
            ' The target period selects which PRT_DataPay flag must be set: values 1 to 5 test
            ' Period1 to Period5, and any other value, including blank text that Val turns into 0,
            ' tests PeriodSP. For example "3" appends PRT_DataPay.Period3=1 to the existing Wh
            ' text.
            Case 1 : Wh &= " and PRT_DataPay.Period1=1 "
            Case 2 : Wh &= " and PRT_DataPay.Period2=1 "
            Case 3 : Wh &= " and PRT_DataPay.Period3=1 "
            Case 4 : Wh &= " and PRT_DataPay.Period4=1 "
            Case 5 : Wh &= " and PRT_DataPay.Period5=1 "
            Case Else : Wh &= " and PRT_DataPay.PeriodSP=1 "
        End Select

        ' BackPay is the source total, and the INNER JOIN to PRT_DataPay keeps only people with a
        ' payroll record that passes the period flag in Wh.
        sqlStr = LoginTime.sqlPersonName & ",Total  as  BackPay  " & LoginTime.sqlForm & "  INNER JOIN  PRT_DataPay ON  PNT_Person.PersonID =  PRT_DataPay.PersonID  "
        ' Source rows are matched on the year, month and period picked in ccmYear, mccMonth and
        ' ccmPeriod, which may differ from the target; people whose Total is zero or below are
        ' dropped and get no payroll entry.
        sqlStr += " INNER JOIN  tmpDiligenInterubble  ON (PNT_Person.PersonID =  tmpDiligenInterubble.PersonID and " & _
                  " tmpDiligenInterubble.Y_ ='" & ccmYear.Value.Year & "' and " & _
                  " tmpDiligenInterubble.M_='" & SqlText(mccMonth.Value) & "' " & _
                  "  and " & _
                  " tmpDiligenInterubble.P_='" & SqlText(ccmPeriod.Text) & "' and tmpDiligenInterubble.Total >0 )" & _
                  LoginTime.L_Wh & " " & _
                  " " & Wh & " Order by PNT_Person.PersonCode"

        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)
        Dim p, m As String
        ' Period and month are matched and written as two-digit text, so period 3 becomes "03" and
        ' month 7 becomes "07"; both the lookup and the writes use these padded forms.
        p = ccmPeriod1.Text.PadLeft(2, "0")
        m = CStr(mccMonth1.Value)
        m = m.PadLeft(2, "0")
        ' Only items with ck set are transferred, and each such item is paired with every loaded
        ' person, so 2 ticked items and 10 people give 20 writes.
        For Each mrd As DataRow In ds_Table.Tables("Incom").Rows
            If mrd.Item("ck") = True Then
                For Each sRow As DataRow In ds_Table.Tables("Person").Rows
                    Try
                        ds_Table.Tables("ck").Clear()
                        Reset()
                    Catch ex As Exception

                    End Try
                    ' Looks for an existing amount row for this person and item in the target
                    ' period, month and year; the row count decides between update and insert.
                    sqlStr = "select PersonID From PRT_Amount Where AmountPeriod='" & SqlText(p) & "' " & _
                             " and AmountMonth='" & SqlText(m) & "' and AmountYear='" & ccmYear1.Value.Year & "' and IncomeAuto='" & SqlText(mrd.Item("IncomeAuto")) & "' and personID=" & sRow.Item("PersonID")
                    da_Table.GetDataset(ds_Table, sqlStr, "ck", False)
                    If ds_Table.Tables("ck").Rows.Count > 0 Then
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        ' In add mode BackPay is added to the stored amount, so running the same
                        ' transfer twice doubles it; clear mode overwrites it. If both boxes are
                        ' checked, the clear statement is used because it is assigned last.
                        If ckTypeAdd.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=Amountmoney + ?   Where AmountPeriod=?" & _
                                 " and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=? "

                        End If
                        If ckTypeClr.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=?   Where AmountPeriod=?" & _
                                 " and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=? "

                        End If
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        ' The ? placeholders are positional, so these calls must follow the order
                        ' of the ? marks: the amount first, then period, month, year, item and
                        ' person.
                        cExecute.sqlParameter_Value("@p1", "DO", Format(sRow.Item("BackPay"), CkDigi))
                        cExecute.sqlParameter_Value("@p2", "NV", p)
                        cExecute.sqlParameter_Value("@p3", "NV", m)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", mrd.Item("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "NM", sRow.Item("PersonID"))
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
                        ' The INSERT column list puts PersonID first and the amount last, so the
                        ' parameter order here differs from the update branch above.
                        cExecute.sqlParameter_Value("@p1", "NM", sRow.Item("Personid"))
                        cExecute.sqlParameter_Value("@p2", "NV", p)
                        cExecute.sqlParameter_Value("@p3", "NV", m)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", mrd.Item("IncomeAuto"))
                        ' BackPay is formatted with the CkDigi pattern before it is passed as the
                        ' amount, so the stored value follows that number format.
                        cExecute.sqlParameter_Value("@p6", "DO", Format(sRow.Item("BackPay"), CkDigi))
                        cExecute.Transaction()

                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing

                    End If

                Next
            End If
        Next
        '***************
        For Each mrd As DataRow In ds_Table.Tables("Dec").Rows
            ' Deduction items get the same handling as income items above: each ticked Dec row is
            ' paired with every person and written with the same BackPay value, using the same add
            ' or clear mode.
            If mrd.Item("ck") = True Then
                For Each sRow As DataRow In ds_Table.Tables("Person").Rows
                    Try
                        ds_Table.Tables("ck").Clear()
                        Reset()
                    Catch ex As Exception

                    End Try
                    sqlStr = "select PersonID From PRT_Amount Where AmountPeriod='" & SqlText(p) & "' " & _
                             " and AmountMonth='" & SqlText(m) & "' and AmountYear='" & ccmYear1.Value.Year & "' and IncomeAuto='" & SqlText(mrd.Item("IncomeAuto")) & "' and personID=" & sRow.Item("PersonID")
                    da_Table.GetDataset(ds_Table, sqlStr, "ck", False)
                    If ds_Table.Tables("ck").Rows.Count > 0 Then
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        If ckTypeAdd.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=Amountmoney + ?   Where AmountPeriod=?" & _
                                 " and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=? "

                        End If
                        If ckTypeClr.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=?   Where AmountPeriod=?" & _
                                 " and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=? "

                        End If
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.sqlParameter_Value("@p1", "DO", Format(sRow.Item("BackPay"), CkDigi))
                        cExecute.sqlParameter_Value("@p2", "NV", p)
                        cExecute.sqlParameter_Value("@p3", "NV", m)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", mrd.Item("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "NM", sRow.Item("PersonID"))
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
                        cExecute.sqlParameter_Value("@p1", "NM", sRow.Item("Personid"))
                        cExecute.sqlParameter_Value("@p2", "NV", p)
                        cExecute.sqlParameter_Value("@p3", "NV", m)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", mrd.Item("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "DO", Format(sRow.Item("BackPay"), CkDigi))
                        cExecute.Transaction()

                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing

                    End If

                Next
            End If
        Next
        ' Reached only when every write succeeded, since an exception in a lookup or write leaves
        ' the method before this message.
        MessageBox.Show(TMsg.เสร็จเรียบร้อย)


    End Sub

End Class
